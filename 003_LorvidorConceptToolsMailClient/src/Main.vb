' Runs as a tray form that reads queued mails for one user from SYS_MCL, builds each one as an
' outbox item through Redemption, sends it, and records the result in the row's MCSTA column. Load
' fills the connection, user, profile and log level fields from the command line. Shown then hides
' or shows the window, runs SendMails once and disposes the form. Log messages are listed in the
' window. Any error-type message sets _onError, which keeps the window visible, stops SendMails
' from running and prevents disposal.
Imports System.IO

Imports Lorvidor.Core.Diagnostics.Log
Imports Lorvidor.Database.SqlClient.SqlBuilder

Public Class Main

    ''' <summary>
    ''' Declared WithEvents so NewMessage is routed to Log_NewMessage. It stays Nothing until
    ''' Main_Load creates it after argument parsing.
    ''' </summary>
    Private WithEvents Log As WithEventsLog

    ''' <summary>
    ''' Replaced by --log before Log is created, so the switch also decides what gets logged.
    ''' </summary>
    Private _logLevel As Levels = Levels.Error

    Private _connectionString As String = String.Empty
    Private _username As String = String.Empty
    Private _provider As String = "OUTLOOK"
    Private _outlookProfile As String = "Outlook"

    ''' <summary>
    ''' Set only by Log_NewMessage. Resize, Shown, DisposeForm and SendMails read it to keep the
    ''' window up and to skip sending.
    ''' </summary>
    Private _onError As Boolean = False

#Region "Form events"

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        NotifyIcon.ContextMenu = NotifyIconMenu

        ' Keys keep their dashes, so they are matched as "-c", "--log" and so on.
        Dim arguments As Dictionary(Of String, String) = Core.Environment.CommandLine.Split(System.Environment.CommandLine, "-"c)

        For Each argument As String In arguments.Keys

            Select Case argument
                Case "-c" : _connectionString = arguments(argument)
                Case "-u", "--username" : _username = arguments(argument)
                Case "-p", "--provider" : _provider = arguments(argument).ToUpper
                ' CInt throws on a non-numeric value, and this loop is outside any Try, so Load
                ' fails.
                Case "--log" : _logLevel = CType(CInt(arguments(argument)), Levels)
                Case "--profile" : _outlookProfile = arguments(argument)
                ' Thrown before Log exists, so it escapes Load instead of reaching the log list.
                Case Else : Throw New ArgumentException("Unknown command line argument", argument)
            End Select

        Next

        Log = New WithEventsLog(_logLevel)

        Log.Debug(New Message("connectionString", _connectionString))
        Log.Debug(New Message("username", _username))
        Log.Debug(New Message("provider", _provider))

        ' Only the first missing value is reported. If the log raises it as an error-type message,
        ' _onError blocks sending.
        Try
            If _connectionString.Length = 0 Then Throw New ArgumentException("No connection string specified", "-c")
            If _username.Length = 0 Then Throw New ArgumentException("No username specified", "-u")
            If _provider.Length = 0 Then Throw New ArgumentException("No provider specified", "-p")
        Catch ex As ArgumentException
            Log.Error(New Message("Argument exception!"), ex)
        End Try

    End Sub

    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Minimizing sends the window to the tray only while no error has been seen. HideForm may
        ' still show it minimized when the log level is above Error.
        If Me.WindowState = FormWindowState.Minimized And _onError = False Then
            Me.HideForm(True)
        End If
    End Sub

    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If _onError = False Then
            Me.HideForm()
        Else
            Me.ShowForm()
        End If

        ' Runs synchronously on the UI thread. The DoEvents in ShowForm and HideForm lets the
        ' window settle before this blocks.
        Me.SendMails

        Me.DisposeForm()

    End Sub

    Private Sub NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon.DoubleClick
        Me.ShowForm()
    End Sub

    Private Sub NotifyIconMenuOpenItem_Click(sender As Object, e As EventArgs) Handles NotifyIconMenuOpenItem.Click
        Me.ShowForm()
    End Sub

    Private Sub NotifyIconMenuExitItem_Click(sender As Object, e As EventArgs) Handles NotifyIconMenuExitItem.Click
        Me.Dispose
    End Sub

    Private Sub LogList_Resize(sender As Object, e As EventArgs) Handles LogList.Resize
        Try
            ' Leaves 32 pixels beside the message column. Errors while the control is still being
            ' laid out are ignored.
            LogListMessageCol.Width = LogList.Width - 32
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Log events"

    Private Sub Log_NewMessage(message As String, type As Types, level As Levels) Handles Log.NewMessage

        If type = Types.Error Then
            Me._onError = True
            Me.ShowForm
        End If

        Dim subOffset As Integer = 0

        ' Each line of a multi-line message becomes its own list item.
        For Each messageFragment As String In message.Split(vbLf)

            If messageFragment.Length > 0 Then

                ' Fragments go in at index 0, 1, 2…, so a message "a" + vbLf + "b" appears as a
                ' then b above all older items. The newest message is always on top.
                Dim newItem As ListViewItem = LogList.Items.Insert(subOffset, messageFragment)

                ' Only the first fragment gets the state icon: 2 for Error, 1 for Warning or
                ' SubError, 0 otherwise.
                If subOffset = 0 Then
                    Select Case type
                        Case Types.Error : newItem.StateImageIndex = 2
                        Case Types.Warning, Types.SubError : newItem.StateImageIndex = 1
                        Case Else : newItem.StateImageIndex = 0
                    End Select
                End If

                subOffset += 1

            End If

        Next

    End Sub

#End Region

#Region "Form methods"

    Private Sub ShowForm(Optional forceMinimized As Boolean = False)
        Me.ShowInTaskbar = True
        Me.Show

        Me.WindowState = If(forceMinimized, FormWindowState.Minimized, FormWindowState.Normal)

        Application.DoEvents
    End Sub

    Private Sub HideForm(Optional forceMinimized As Boolean = False)
        ' At Error or any lower level the window is hidden. Above it, the window stays visible so
        ' the detailed log can be watched.
        If Me._logLevel <= Levels.Error Then
            Me.Hide
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.ShowForm(forceMinimized)
        End If
        Application.DoEvents
    End Sub

    Private Sub DisposeForm()
        ' The form closes after sending only when nothing failed and logging was not raised above
        ' Error. Otherwise it stays open for reading the log.
        If Me._onError = False And Me._logLevel <= Levels.Error Then Me.Dispose
    End Sub

#End Region

#Region "Class methods"

    Private Sub SendMails()

        If Me._onError = False Then

            Try

                Dim connection As Core.Settings.Objects.SqlClient.Connection = New Core.Settings.Objects.SqlClient.Connection(Me._connectionString)

                Dim databaseHandler As New Database.SqlClient.Handler(Log, connection) With {.RaiseError = True}

                ' Starting at 0 makes the first pass also pick up rows that failed before.
                Dim toSend As Integer = 0

                Do

                    Dim sqlBuilder As New Database.SqlClient.SqlBuilder.Query(databaseHandler)
                    sqlBuilder.Sql.AppendLine("SELECT RECORD_ID, IDMSG, MCSUB, MCBOD, MCRTF, MCDTO, MCDCC, MCDCN, MCIMP, MCRTE, MCRTN, MCSAS")
                    sqlBuilder.Sql.AppendLine("FROM SYS_MCL")

                    If toSend = 0 Then
                        ' First pass: rows in status 1 plus any negative failure count, e.g. a row
                        ' left at -2 by earlier runs.
                        sqlBuilder.Sql.AppendLine("WHERE (MCSTA = @toSend OR MCSTA <= @inError) AND USINS = @username")
                        sqlBuilder.Parameters.Add("@inError", -1)
                    Else
                        ' Later passes take only status 1.
                        sqlBuilder.Sql.AppendLine("WHERE MCSTA = @toSend AND USINS = @username")
                    End If

                    sqlBuilder.Sql.AppendLine("ORDER BY DTINS")
                    sqlBuilder.Parameters.Add("@toSend", 1)
                    sqlBuilder.Parameters.Add("@username", Me._username)

                    Dim data As DataTable = sqlBuilder.Execute

                    Log.Information(New Message("Looking for new mails").Append("toSend", data.Rows.Count.ToString))

                    For Each row As DataRow In data.Rows

                        ' Initialised to Nothing so Finally can tell whether a session was ever
                        ' created.
                        Dim session As Redemption.RDOSession = Nothing

                        Try

                            Log.Debug(New Message("Sending new mail").Append("id", row("RECORD_ID").ToString))

                            ' A new session is opened for every mail, so a logon failure only
                            ' fails that row; it is logged off once the mail is done.
                            session = New Redemption.RDOSession
                            Log.Debug(New Message("Redemption session initialized").Append("version", session.Version))

                            session.Logon(Me._outlookProfile)

                            Dim mail As Redemption.RDOMail = session.GetDefaultFolder(Redemption.rdoDefaultFolders.olFolderOutbox).Items.Add

                            mail.Subject = row("MCSUB").ToString

                            ' Imposto il corpo della mail
                            If DirectCast(row("MCRTF"), Boolean) = True Then
                                mail.BodyFormat = 3 ' Rich text
                                mail.RTFBody = row("MCBOD").ToString
                            Else
                                mail.BodyFormat = 2 ' HTML
                                mail.HTMLBody = row("MCBOD").ToString
                            End If

                            ' Aggiungo gli indirizzi "To"
                            For Each address As String In row("MCDTO").ToString.Split("|")
                                ' Each address is used as both display name and SMTP address.
                                ' Splitting on "|" allows several recipients per column.
                                mail.Recipients.AddEx(address, address, "SMTP", Redemption.rdoMailRecipientType.olTo)
                            Next

                            ' Aggiungo gli indirizzi "CC"
                            If row("MCDCC").ToString.Length > 0 Then
                                For Each address As String In row("MCDCC").ToString.Split("|")
                                    mail.Recipients.AddEx(address, address, "SMTP", Redemption.rdoMailRecipientType.olCC)
                                Next
                            End If

                            ' Aggiungo gli indirizzi "BCC"
                            If row("MCDCN").ToString.Length > 0 Then
                                For Each address As String In row("MCDCN").ToString.Split("|")
                                    mail.Recipients.AddEx(address, address, "SMTP", Redemption.rdoMailRecipientType.olBCC)
                                Next
                            End If

                            ' Imposto l'importanza
                            mail.Importance = DirectCast(row("MCIMP"), Integer)

                            ' Imposto gli allegati
                            sqlBuilder.Clear()

                            sqlBuilder.Sql.AppendLine("SELECT MCFIL, MCCID")
                            sqlBuilder.Sql.AppendLine("FROM SYS_MCA")
                            sqlBuilder.Sql.AppendLine("WHERE IDMCL = @RECORD_ID")

                            sqlBuilder.Parameters.Add("@RECORD_ID", row("RECORD_ID"))

                            Dim attachments As DataTable = sqlBuilder.Execute

                            For Each attachmentRow As DataRow In attachments.Rows

                                Dim attachment As Redemption.RDOAttachment = mail.Attachments.Add(attachmentRow("MCFIL").ToString)

                                ' A non-empty MCCID becomes the attachment's ContentID, so the
                                ' HTML body can reference it inline.
                                If attachmentRow("MCCID").ToString.Length > 0 Then
                                    attachment.ContentID = attachmentRow("MCCID").ToString
                                End If

                            Next

                            ' The item is saved in the outbox before Send.
                            mail.Save
                            mail.Send

                            ' Attachment files are deleted only after a successful Send, and each
                            ' failure is ignored per file.
                            For Each imgfile As DataRow In attachments.Rows

                                Try

                                    File.Delete(imgfile("MCFIL").ToString)

                                    Dim folderpath As String = Path.GetDirectoryName(imgfile("MCFIL").ToString)

                                    If Not Directory.EnumerateFileSystemEntries(folderpath).Any Then
                                        If String.Compare(Directory.GetParent(folderpath).Name, Me._username, True) = 0 Then
                                            Directory.Delete(folderpath)
                                        End If
                                    End If

                                Catch ex As Exception
                                End Try

                            Next

                            With New Update("SYS_MCL", databaseHandler)
                                ' Rows set to 3 match neither the select nor the count, so they
                                ' are not sent again.
                                .Columns.Add("MCSTA", 3) ' Da cancellare
                                .Execute("WHERE RECORD_ID = {0}", row("RECORD_ID"))
                            End With

                            Log.Information(New Message("Mail sended").Append("id", row("RECORD_ID").ToString))

                        Catch ex As Exception

                            sqlBuilder.Clear
                            ' Each failure lowers the status. For example, 1 becomes -1, then -2
                            ' on the next failed run. If this update itself throws, the outer
                            ' catch ends the whole run.
                            sqlBuilder.Sql.AppendLine("UPDATE SYS_MCL SET MCSTA = CASE WHEN MCSTA > 0 THEN -1 ELSE MCSTA - 1 END WHERE RECORD_ID = @RECORD_ID")
                            sqlBuilder.Parameters.Add("@RECORD_ID", row("RECORD_ID"))

                            sqlBuilder.ExecuteNonQuery

                            Log.Error(New Message("Errore critico durante l'invio dell'email!").Append("id", row("RECORD_ID").ToString), ex)
                        Finally
                            ' Logs off only a session that actually logged on, whether the mail
                            ' succeeded or not.
                            If session IsNot Nothing AndAlso session.LoggedOn Then session.Logoff
                        End Try

                    Next

                    sqlBuilder.Clear()
                    ' Failed rows with negative status are not counted, so within one run they are
                    ' retried only on the first pass. Passes repeat while rows in status 1 or 0
                    ' remain.
                    sqlBuilder.Sql.AppendLine("SELECT COUNT(*) FROM SYS_MCL WHERE (MCSTA = @toSend OR MCSTA = @temporary) AND USINS = @username")
                    sqlBuilder.Parameters.Add("@toSend", 1)
                    sqlBuilder.Parameters.Add("@temporary", 0)
                    sqlBuilder.Parameters.Add("@username", Me._username)

                    toSend = DirectCast(sqlBuilder.ExecuteScalar, Integer)

                Loop While toSend > 0

                Try
                    ' Aggiorno - SYS_MCL mettendo status = 4 (solo per ricordo, si potrebbe cancellare) gli invii successivi
                    With New Update("SYS_MCL", databaseHandler)
                        .Columns.Add("MCSTA", 4) ' Scartate con troppi tentativi
                        ' Matches -4 and below, i.e. rows that failed four times (1 → -1 → -2 → -3
                        ' → -4), so they stop being retried.
                        .Execute("WHERE MCSTA < -{0}", 3)
                    End With
                Catch ex As Exception
                    Log.Error(New Message("Errore critico durante l'aggiornamento delle mail con troppi tentativi di invio !"), ex)
                End Try

                Try
                    Dim utils As New Redemption.MAPIUtils
                    ' Asks MAPI to deliver the outbox now. Failures are ignored because the mails
                    ' are already queued.
                    utils.DeliverNow(0, 0)
                Catch ex As Exception
                End Try

            Catch ex As Exception
                ' Covers the connection, the queries and any status update that failed inside the
                ' row handler.
                Log.Error(New Message("Errore critico durante la ricerca di nuove email!"), ex)
            End Try

        End If

    End Sub

#End Region

End Class

Namespace Core.Settings.Objects.SqlClient

  ''' <summary>The settings of a SQL Server connection.</summary>
  Public Class Connection

    Public Sub New(connectionString As String)
      Me.ConnectionString = connectionString
    End Sub

    Public Property ConnectionString As String

    ''' <summary>The command timeout in seconds; 0 means none.</summary>
    Public Property Timeout As Integer = 30

  End Class

End Namespace

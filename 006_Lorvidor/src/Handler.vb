Imports System.Data.SqlClient
Imports Lorvidor.Core.Diagnostics.Log

Namespace Database.SqlClient

  ''' <summary>Runs commands with the settings' timeout; a failure is logged, and thrown on when RaiseError is True.</summary>
  Public Class Handler

    Public Sub New(log As Log, connection As Core.Settings.Objects.SqlClient.Connection)
      Me.Log = log
      Me.Connection = connection
    End Sub

    Public Property RaiseError As Boolean

    Public ReadOnly Property Log As Log

    Public ReadOnly Property Connection As Core.Settings.Objects.SqlClient.Connection

    Public Function ExecuteScalar(command As SqlCommand) As Object
      Return Run(command, Function(c) c.ExecuteScalar())
    End Function

    Public Function ExecuteNonQuery(command As SqlCommand) As Integer
      Return Run(command, Function(c) c.ExecuteNonQuery())
    End Function

    Friend Function Run(Of T)(command As SqlCommand, action As Func(Of SqlCommand, T)) As T
      command.CommandTimeout = Connection.Timeout
      Try
        Return action(command)
      Catch ex As Exception
        Log.Error(New Message("SQL command failed!").Append(command.CommandText.Trim), ex)
        If RaiseError Then Throw
        Return Nothing
      End Try
    End Function

  End Class

End Namespace

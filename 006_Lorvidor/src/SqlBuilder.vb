Imports System.Data.SqlClient

Namespace Database.SqlClient.SqlBuilder

  ''' <summary>A query built as text with its parameters, run on its own connection.</summary>
  Public Class Query

    Private ReadOnly _handler As Handler

    Public Sub New(handler As Handler)
      _handler = handler
    End Sub

    Public ReadOnly Property Sql As New Text.StringBuilder

    Public ReadOnly Property Parameters As New Dictionary(Of String, Object)

    Public Function Execute() As DataTable
      Return Run(Function(command)
                   Dim table As New DataTable
                   Using adapter As New SqlDataAdapter(command)
                     adapter.Fill(table)
                   End Using
                   Return table
                 End Function)
    End Function

    Public Function ExecuteScalar() As Object
      Return Run(Function(command) command.ExecuteScalar())
    End Function

    Public Function ExecuteNonQuery() As Integer
      Return Run(Function(command) command.ExecuteNonQuery())
    End Function

    Public Sub Clear()
      Sql.Clear()
      Parameters.Clear()
    End Sub

    Private Function Run(Of T)(action As Func(Of SqlCommand, T)) As T
      Using connection As New SqlConnection(_handler.Connection.ConnectionString)
        Using command As New SqlCommand(Sql.ToString, connection)
          For Each parameter In Parameters
            command.Parameters.AddWithValue(parameter.Key, If(parameter.Value, DBNull.Value))
          Next
          Return _handler.Run(command, Function(c)
                                         connection.Open()
                                         Return action(c)
                                       End Function)
        End Using
      End Using
    End Function

  End Class

  ''' <summary>UPDATE table SET each column WHERE the format, every value passed as a parameter.</summary>
  Public Class Update

    Private ReadOnly _table As String
    Private ReadOnly _handler As Handler

    Public Sub New(table As String, handler As Handler)
      _table = table
      _handler = handler
    End Sub

    Public ReadOnly Property Columns As New Dictionary(Of String, Object)

    Public Function Execute(whereFormat As String, ParamArray values() As Object) As Integer
      Dim query As New Query(_handler)
      query.Sql.Append("UPDATE ").Append(_table).Append(" SET ")
      query.Sql.Append(String.Join(", ", Columns.Keys.Select(Function(column) column & " = @" & column)))
      query.Sql.Append(" ").Append(String.Format(whereFormat, values.Select(Function(value, i) CObj("@p" & i)).ToArray))
      For Each column In Columns
        query.Parameters.Add("@" & column.Key, column.Value)
      Next
      For i = 0 To values.Length - 1
        query.Parameters.Add("@p" & i, values(i))
      Next
      Return query.ExecuteNonQuery()
    End Function

  End Class

End Namespace

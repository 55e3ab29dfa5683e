Namespace Core.Environment

  Public Class CommandLine

    ''' <summary>
    ''' Splits a whole command line (program path first) into its keys and values. A token that
    ''' starts with the prefix is a key, the token after it that does not is its value, and a key
    ''' without one gets an empty value. A quoted part stays one token, its quotes removed.
    ''' </summary>
    Public Shared Function Split(commandLine As String, prefix As Char) As Dictionary(Of String, String)
      Dim tokens As New List(Of String)
      Dim token As New Text.StringBuilder
      Dim quoted = False
      Dim started = False

      For i = 0 To commandLine.Length - 1
        Dim c = commandLine(i)
        If c = """"c Then
          quoted = Not quoted
          started = True
        ElseIf c = "\"c AndAlso quoted AndAlso i + 1 < commandLine.Length AndAlso commandLine(i + 1) = """"c Then
          token.Append(""""c)
          i += 1
        ElseIf Char.IsWhiteSpace(c) AndAlso Not quoted Then
          If started Then tokens.Add(token.ToString)
          token.Clear()
          started = False
        Else
          token.Append(c)
          started = True
        End If
      Next
      If started Then tokens.Add(token.ToString)

      Dim arguments As New Dictionary(Of String, String)
      Dim key As String = Nothing
      For Each item In tokens.Skip(1)
        If item.StartsWith(prefix) Then
          key = item
          arguments(key) = String.Empty
        ElseIf key IsNot Nothing Then
          arguments(key) = item
          key = Nothing
        End If
      Next
      Return arguments
    End Function

  End Class

End Namespace

''' <summary>The program's start: runs Main.</summary>
Module Program

  Sub Main()
    Run()
  End Sub

End Module

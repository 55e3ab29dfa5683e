''' <summary>The program's start: runs the Main form.</summary>
Module Program

  <STAThread>
  Sub Main()
    ' ShowForm sets ShowInTaskbar, and Mono recreates the window when it changes; done during Load,
    ' that leaves Load with a window that is gone. Starting with the value ShowForm sets avoids it.
    Application.Run(New Main With {.ShowInTaskbar = True})
  End Sub

End Module

''' <summary>
''' Runs the update check, which closes by itself, then the About box until OK closes it.
''' </summary>
Module Start

  Sub Main()
    Application.Run(New DialogUpdate)
    Application.Run(New AboutBox1)
  End Sub

End Module

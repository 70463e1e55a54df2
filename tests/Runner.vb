''' <summary>
''' Runs a form in its own message loop, as the start does. A form still open after 20 seconds is
''' closed, so that a form that does not close fails its test instead of hanging the run.
''' </summary>
Module Runner

  ''' <summary>
  ''' Returns whether the form closed by itself.
  ''' </summary>
  Public Function RunUntilClosed(ByVal Form As Form) As Boolean
    Dim TimedOut As Boolean = False
    Using Deadline As New Timer With {.Interval = 20000, .Enabled = True}
      AddHandler Deadline.Tick, Sub()
                                  TimedOut = True
                                  Form.Close()
                                End Sub
      Application.Run(Form)
    End Using
    Return Not TimedOut
  End Function

End Module

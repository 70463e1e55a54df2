Imports System.Reflection

''' <summary>
''' Runs a form in its own message loop, as the start does. Every other form that opens there (a
''' message box) is closed, its text kept. A form still open after 20 seconds is closed, so that a
''' form that does not close fails its test instead of hanging the run.
''' </summary>
Module Runner

  ''' <summary>
  ''' Returns whether the form closed by itself. Messages gets the text of each message box, as
  ''' Mono's message box form holds it.
  ''' </summary>
  Public Function RunUntilClosed(ByVal Form As Form, Optional ByVal Messages As List(Of String) = Nothing) As Boolean
    Dim Ticks As Integer = 0
    Using Watch As New Timer With {.Interval = 100, .Enabled = True}
      AddHandler Watch.Tick, Sub()
                               For Each Other As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                 If Other IsNot Form Then
                                   Messages?.Add(CStr(Other.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(Other)))
                                   Other.Close()
                                 End If
                               Next
                               Ticks += 1
                               If Ticks = 200 Then Form.Close()
                             End Sub
      Application.Run(Form)
    End Using
    Return Ticks < 200
  End Function

End Module

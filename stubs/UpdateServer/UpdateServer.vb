' Stands in for the update server at http://www.updates.example/, which can't be had here.
' It serves the files of a folder on a port: a request in proxy form
' (GET http://www.updates.example/Remover/Update.txt) is answered with the file at that URL's path
' under the folder, or 404. Point a program at it with http_proxy=http://127.0.0.1:PORT.
'
' Usage: UpdateServer.exe FOLDER PORT
Imports System.Net

Public Module UpdateServer

  Sub Main(ByVal Args As String())
    Serve(Args(0), CInt(Args(1)))
  End Sub

  ''' <summary>
  ''' Answers requests until the process ends.
  ''' </summary>
  Public Sub Serve(ByVal Folder As String, ByVal Port As Integer)
    Dim Listener As New HttpListener
    Listener.Prefixes.Add("http://*:" & Port & "/")
    Listener.Start()
    Do
      Dim Context As HttpListenerContext = Listener.GetContext()
      Dim File As String = IO.Path.Combine(Folder, Context.Request.Url.AbsolutePath.TrimStart("/"c))
      If IO.File.Exists(File) Then
        Dim Bytes As Byte() = IO.File.ReadAllBytes(File)
        Context.Response.ContentLength64 = Bytes.Length
        Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
      Else
        Context.Response.StatusCode = 404
      End If
      Context.Response.Close()
    Loop
  End Sub

End Module

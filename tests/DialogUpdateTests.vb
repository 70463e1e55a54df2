Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Xml.Serialization

''' <summary>
''' The update check as the start runs it, against the stand-in update server of stubs/, with the
''' proxy pointed at it.
''' </summary>
Public Class DialogUpdateTests

  ''' <summary>
  ''' The server is handed this folder's parent, so a proxied request for /Remover/Update.txt maps
  ''' to Served\Update.txt.
  ''' </summary>
  Private Shared ReadOnly Served As String = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "AntisepticServed", "Remover")).FullName
  ''' <summary>
  ''' Climbs four levels from the test binaries' folder to the checked-in stubs tree.
  ''' </summary>
  Private Shared ReadOnly StubDef As String = IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs", "updates", "Remover", "Def.dat")
  ''' <summary>
  ''' Shared initializers run in declaration order, so Served exists before the server thread starts
  ''' on first use of the class.
  ''' </summary>
  Private Shared ReadOnly ServerPort As Integer = StartServer()
  Private Shared ReadOnly AssemblyVersion As Version = GetType(DialogUpdate).Assembly.GetName().Version

  ''' <summary>
  ''' Binding to port 0 lets the OS pick an unused port, which is released again;
  ''' ErrorPathsLeaveTheDefinitionsAlone also uses it as a port with no listener.
  ''' </summary>
  Private Shared Function FreePort() As Integer
    Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
    Probe.Start()
    FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
    Probe.Stop()
  End Function

  Private Shared Function StartServer() As Integer
    Dim Port As Integer = FreePort()
    ' A background thread keeps the endless Serve loop from holding the test process open.
    Dim Server As New Threading.Thread(Sub() UpdateServer.Serve(IO.Path.GetDirectoryName(Served), Port)) With {.IsBackground = True}
    Server.Start()
    ' Polls up to 50 times at 100 ms, about five seconds, until a connection succeeds; if none
    ' does, the port is still returned and requests fail later.
    For Tries As Integer = 1 To 50
      Try
        Call New Sockets.TcpClient("127.0.0.1", Port).Close()
        Exit For
      Catch ex As Sockets.SocketException
        Threading.Thread.Sleep(100)
      End Try
    Next
    Return Port
  End Function

  Private Shared Function Beside(ByVal Name As String) As String
    Return IO.Path.Combine(Application.StartupPath, Name)
  End Function

  ''' <summary>
  ''' Writes a gzip-compressed XML Def with one program titled "Older", so a test can tell whether
  ''' it was replaced.
  ''' </summary>
  Private Shared Sub WriteDef(ByVal File As String, ByVal DefTime As DateTime)
    Using Stream As New GZipStream(New FileStream(File, FileMode.Create), CompressionMode.Compress)
      Dim Def As New Def With {.DefTime = DefTime, .Def = "older"}
      Def.Programmas.Add(New Programma("Older"))
      Call New XmlSerializer(GetType(Def)).Serialize(Stream, Def)
    End Using
  End Sub

  Private Shared Function ReadDef(ByVal File As String) As Def
    Using Stream As New GZipStream(New FileStream(File, FileMode.Open), CompressionMode.Decompress)
      Return CType(New XmlSerializer(GetType(Def)).Deserialize(Stream), Def)
    End Using
  End Function

  ''' <summary>
  ''' Serves Update.txt with this text, and the stand-in's Def.dat where asked.
  ''' </summary>
  Private Shared Sub Serve(ByVal Update As String, ByVal WithDef As Boolean)
    File.WriteAllText(IO.Path.Combine(Served, "Update.txt"), Update)
    If WithDef Then File.Copy(StubDef, IO.Path.Combine(Served, "Def.dat"), True)
  End Sub

  ''' <summary>
  ''' xUnit builds a new instance per test, so each test starts with the proxy on the shared server
  ''' and no leftover files beside the exe or in Served.
  ''' </summary>
  Public Sub New()
    WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", ServerPort)
    For Each Name As String In {"Def.dat", "Def.tmp", "Def.gz", "Update.exe.tmp", "Update.bat"}
      File.Delete(Beside(Name))
      File.Delete(IO.Path.Combine(Served, Name))
    Next
  End Sub

  <Fact>
  Public Sub InstallsNewerDefinitions()
    WriteDef(Beside("Def.dat"), New DateTime(2026, 1, 1))
    ' Update.txt holds date~version; the same version means no program update, and 2026-12-01 is
    ' later than the local 2026-01-01, so definitions are fetched.
    Serve("2026-12-01~" & AssemblyVersion.ToString, True)
    Dim Messages As New List(Of String)

    Assert.True(RunUntilClosed(New DialogUpdate, Messages))

    Dim Installed As Def = ReadDef(Beside("Def.dat"))
    ' These titles come from the served stub Def.dat, not from the "Older" file written above.
    Assert.Equal({"Example Toolbar", "Example Player"}, Installed.Programmas.Select(Function(P) P.Title))
    Assert.Equal(New DateTime(2026, 12, 1), Installed.DefTime)
    Assert.Equal({"New definitions (2026-12-01) installed"}, Messages)
    Assert.False(File.Exists(Beside("Def.tmp")))
  End Sub

  <Fact>
  Public Sub ClosesByItselfWhenNothingIsNewer()
    ' With a local date equal to the served one, nothing is newer, so no message appears and
    ' Def.dat stays byte-for-byte the same.
    WriteDef(Beside("Def.dat"), New DateTime(2026, 12, 1))
    Dim Before As Byte() = File.ReadAllBytes(Beside("Def.dat"))
    Serve("2026-12-01~" & AssemblyVersion.ToString, True)
    Dim Messages As New List(Of String)

    Assert.True(RunUntilClosed(New DialogUpdate, Messages))

    Assert.Empty(Messages)
    Assert.Equal(Before, File.ReadAllBytes(Beside("Def.dat")))
    Assert.False(File.Exists(Beside("Def.tmp")))
    Assert.False(File.Exists(Beside("Update.exe.tmp")))
  End Sub

  <Fact>
  Public Sub DownloadsANewerProgramAndWritesUpdateBat()
    Serve("2026-12-01~" & New Version(AssemblyVersion.Major + 1, 0).ToString, False)
    File.WriteAllText(IO.Path.Combine(Served, "Antiseptic.exe"), "new program")
    Dim Dialog As New DialogUpdate
    Dim Messages As New List(Of String)
    ' Starting Update.bat is the Windows shell's job: under Mono it throws, Mono's message loop
    ' swallows that, and the dialog stays open, so the test closes it once the message is shown.
    Using Closer As New Timer With {.Interval = 100, .Enabled = True}
      AddHandler Closer.Tick, Sub() If Messages.Count > 0 Then Dialog.Close()
      ' The result is ignored because the timer, not the dialog, closes the form here.
      RunUntilClosed(Dialog, Messages)
    End Using
    File.Delete(IO.Path.Combine(Served, "Antiseptic.exe"))

    Assert.Equal("new program", File.ReadAllText(Beside("Update.exe.tmp")))
    Dim Bat As String() = File.ReadAllLines(Beside("Update.bat"))
    ' Index 1 is checked because the first line of Update.bat is not asserted.
    Assert.StartsWith("@taskkill /F /IM """, Bat(1))
    Assert.EndsWith(IO.Path.GetFileName(Application.ExecutablePath) & """", Bat(1))
    Assert.Equal("@move /Y """ & Application.StartupPath & "\Update.exe.tmp"" """ & Application.ExecutablePath & """", Bat(2))
    Assert.Equal("@del /F /Q """ & Application.StartupPath & "\Update.bat""", Bat(3))
    Assert.Equal({"Update is being installed. Please restart Antiseptic"}, Messages)
  End Sub

  <Fact>
  Public Sub ErrorPathsLeaveTheDefinitionsAlone()
    ' Def.dat missing on the server
    WriteDef(Beside("Def.dat"), New DateTime(2026, 1, 1))
    Dim Before As Byte() = File.ReadAllBytes(Beside("Def.dat"))
    Serve("2026-12-01~" & AssemblyVersion.ToString, False)
    Dim Messages As New List(Of String)
    Assert.True(RunUntilClosed(New DialogUpdate, Messages))
    Assert.Equal({"Definitions can't be downloaded: (404) Not Found."}, Messages)
    Assert.Equal(Before, File.ReadAllBytes(Beside("Def.dat")))

    ' No server reachable, and a stale Def.gz beside the exe
    File.WriteAllText(Beside("Def.gz"), "stale")
    ' A freshly probed port has no listener, so the connection fails; the check is then expected
    ' to show no message and still remove Def.gz.
    WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", FreePort())
    Messages.Clear()
    Assert.True(RunUntilClosed(New DialogUpdate, Messages))
    Assert.Empty(Messages)
    Assert.Equal(Before, File.ReadAllBytes(Beside("Def.dat")))
    Assert.False(File.Exists(Beside("Def.gz")))
  End Sub

End Class

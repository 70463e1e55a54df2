Imports System.IO
Imports System.Xml.Serialization
Imports System.IO.Compression

Public Class DialogUpdate

    ''' <summary>
    ''' A single WebClient makes every request in turn: first the version and date text, then either
    ''' the program file or the definitions file. All the completion and progress events below
    ''' therefore come from this one object.
    ''' </summary>
    Private WithEvents Downer As New Net.WebClient
    ''' <summary>
    ''' Holds the installed definitions. Its DefTime decides whether newer definitions are fetched
    ''' and whether a downloaded set replaces the current one.
    ''' </summary>
    Private Def As Def

    ''' <summary>
    ''' Set only when the version check chooses the program download, so the file-completed handler
    ''' can tell which file has arrived.
    ''' </summary>
    Private NewVersion As Boolean = False

    ''' <summary>
    ''' Local definitions are loaded before the check starts because the string-completed handler
    ''' reads Def.DefTime and needs Def to be set.
    ''' </summary>
    Private Sub DialogUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'If Def.gz exists delete it
        If IO.File.Exists(Application.StartupPath & "\Def.gz") Then
            IO.File.Delete(Application.StartupPath & "\Def.gz")
        End If

        'If Def.dat exists load the definitions
        If IO.File.Exists(Application.StartupPath & "\Def.dat") Then
            ' Def.dat holds gzip-compressed XML, so it is deserialized through a GZipStream
            ' wrapped around the file.
            Dim DefXS As New XmlSerializer(GetType(Def))

            Using compressedFile As New FileStream(Application.StartupPath & "\Def.dat", FileMode.Open)
                Using uncompressedStream As New GZipStream(compressedFile, CompressionMode.Decompress)
                    Def = CType(DefXS.Deserialize(uncompressedStream), Def)
                End Using
            End Using

            DefXS = Nothing
        Else
            ' Without a local file an empty Def is used, so the date comparison after the check
            ' still has an object to read.
            Def = New Def
        End If

        Downer.DownloadStringAsync(New Uri("http://www.updates.example/Remover/Update.txt"))
    End Sub

    Private Sub Downer_DownloadStringCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs) Handles Downer.DownloadStringCompleted
        ' On success e.Error is Nothing, so ToString throws and the empty Catch leaves Err as "".
        ' An empty Err therefore means the download succeeded, and any error closes the dialog
        ' without a message.
        Dim Err As String = ""
        Try
            Err = e.Error.ToString
        Catch
        End Try

        If Err = "" Then
            Dim Update() As String = e.Result.Split("~"c)

            ' A program update takes priority. Definitions are checked only when the running
            ' version is equal or newer.
            If My.Application.Info.Version.CompareTo(New Version(Update(1))) < 0 Then
                NewVersion = True
                Label1.Text = "Downloading update..."
                Downer.DownloadFileAsync(New Uri("http://www.updates.example/Remover/Antiseptic.exe"), Application.StartupPath & "\Update.exe.tmp")
            Else
                ' Convert.ToDateTime parses field 0 using the current culture's date format.
                If Convert.ToDateTime(Update(0)) > Def.DefTime Then
                    Label1.Text = "Downloading definitions..."
                    Downer.DownloadFileAsync(New Uri("http://www.updates.example/Remover/Def.dat"), Application.StartupPath & "\Def.tmp")
                Else
                    Me.Close()
                End If
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Downer_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles Downer.DownloadFileCompleted
        Dim Err As String = ""
        Try
            Err = e.Error.ToString
        Catch
        End Try

        If NewVersion Then
            If Err <> "" Then
                Dim ErrMsg As String

                Try
                    ' Keeps only the text after the first colon. If there is no colon, IndexOf
                    ' returns -1, so Substring(0) keeps the whole message.
                    ErrMsg = e.Error.Message.Substring(e.Error.Message.IndexOf(":") + 1).Trim(" "c)
                Catch
                    ErrMsg = e.Error.Message
                End Try

                Label1.Text = ""
                MsgBox("Update could not be downloaded: " & ErrMsg)
            Else
                ' A running exe cannot overwrite itself, so a batch file kills the process by
                ' image name, moves the temp file over the exe path and then deletes itself.
                Dim StreamWriter As StreamWriter = New StreamWriter(Application.StartupPath & "\Update.bat")
                StreamWriter.WriteLine("@ECHO OFF")
                StreamWriter.WriteLine("@taskkill /F /IM """ & Application.ExecutablePath.Replace(Application.StartupPath & "\", "") & """")
                StreamWriter.WriteLine("@move /Y """ & Application.StartupPath & "\Update.exe.tmp"" """ & Application.ExecutablePath & """")
                StreamWriter.WriteLine("@del /F /Q """ & Application.StartupPath & "\Update.bat""")
                StreamWriter.Close()

                Label1.Text = "Update is being installed..."
                MsgBox("Update is being installed. Please restart " & My.Application.Info.AssemblyName, MsgBoxStyle.Information)

                Process.Start(Application.StartupPath & "\Update.bat", "")
                ' The app exits right after starting the batch so the taskkill and move can
                ' replace the exe.
                Application.Exit()
            End If
        Else
            If Err <> "" Then
                Dim ErrMsg As String

                Try
                    ErrMsg = e.Error.Message.Substring(e.Error.Message.IndexOf(":") + 1).Trim(" "c)
                Catch
                    ErrMsg = e.Error.Message
                End Try

                Label1.Text = ""
                MsgBox("Definitions can't be downloaded: " & ErrMsg)
            Else
                Dim DefXS As XmlSerializer = New XmlSerializer(GetType(Def))
                Dim NewDef As Def

                ' Def.tmp uses the same gzip-XML format as Def.dat and is read first so its date
                ' can be compared before it replaces the installed file.
                Using compressedFile As New FileStream(Application.StartupPath & "\Def.tmp", FileMode.Open)
                    Using uncompressedStream As New GZipStream(compressedFile, CompressionMode.Decompress)
                        NewDef = CType(DefXS.Deserialize(uncompressedStream), Def)
                    End Using
                End Using

                DefXS = Nothing

                ' The new set is installed only when the dates differ. The old file is deleted
                ' first because File.Move does not overwrite an existing target.
                If Def.DefTime <> NewDef.DefTime Then
                    Try
                        IO.File.Delete(Application.StartupPath & "\Def.dat")
                        IO.File.Move(Application.StartupPath & "\Def.tmp", Application.StartupPath & "\Def.dat")
                        Label1.Text = "New definitions installed"

                        MsgBox("New definitions (" & NewDef.Def & ") installed", MsgBoxStyle.Information)
                    Catch ex As Exception
                        Label1.Text = ""
                        MsgBox("Definitions can't be installed: " & ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
            End If
        End If
        ' Every branch ends here. In the program-update success case, Application.Exit has already
        ' been called.
        Me.Close()
    End Sub

    Private Sub Downer_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles Downer.DownloadProgressChanged
        ' The bar is set to Blocks style so the reported percentage shows as fill.
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Value = e.ProgressPercentage
    End Sub
End Class

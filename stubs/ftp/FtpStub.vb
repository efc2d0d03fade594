''' <summary>
''' Stand-in for Windows' ftp.exe, which Connector.FTP runs as "ftp.exe -n -s:script host". It reads
''' the script, turns its backslash paths into / paths and hands the commands to Debian's ftp client
''' ("ftp -n -v host"), passing the client's output lines on to standard output.
''' </summary>
Module FtpStub

    Function Main(args() As String) As Integer
        Dim script As String = Nothing
        Dim host As String = Nothing
        For Each a As String In args
            If a.StartsWith("-s:") Then
                script = a.Substring(3).Replace("\", "/")
            ElseIf Not a.StartsWith("-") Then
                host = a
            End If
        Next

        Try
            If Not File.Exists(script) Then script = RestoreSlashes(script)
            Dim lines() As String = File.ReadAllLines(script)
            Dim commands As New Text.StringBuilder()
            Dim i As Integer = 0
            While i < lines.Length
                Dim line As String = lines(i).Trim()
                Dim word As String = line.Split(" "c)(0).ToLower()
                If word = "user" AndAlso i + 1 < lines.Length Then
                    ' Windows' ftp takes the password from the next script line; Debian's from the
                    ' user command itself.
                    i += 1
                    line = line & " """ & lines(i) & """"
                ElseIf line <> "" Then
                    ' Windows' ftp commands ignore case (Get); the paths use \ (lcd).
                    line = word & line.Substring(word.Length).Replace("\", "/")
                End If
                commands.AppendLine(line)
                i += 1
            End While

            Dim ftp As New Process()
            ftp.StartInfo = New ProcessStartInfo("ftp", "-n -v " & host)
            ftp.StartInfo.UseShellExecute = False
            ftp.StartInfo.RedirectStandardInput = True
            ftp.StartInfo.RedirectStandardOutput = True
            ftp.StartInfo.RedirectStandardError = True
            AddHandler ftp.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then Console.WriteLine(e.Data)
            ftp.Start()
            ftp.BeginErrorReadLine()
            ftp.StandardInput.Write(commands.ToString())
            ftp.StandardInput.Close()
            While Not ftp.StandardOutput.EndOfStream
                Console.WriteLine(ftp.StandardOutput.ReadLine())
            End While
            ftp.WaitForExit()
            Return ftp.ExitCode
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Mono's Process.Start splits the caller's argument string as a shell does, which drops its
    ''' backslashes: "/root\SNAP\ftp.bin" arrives as "/rootSNAPftp.bin". This puts a "/" back
    ''' after leading parts that name existing folders, so that the whole names an existing file;
    ''' the path is returned unchanged when no such file is found.
    ''' </summary>
    Function RestoreSlashes(path As String) As String
        Return If(RestoreSlashes("", path), path)
    End Function

    ''' <summary>
    ''' Tries each existing folder that restored and a start of rest name, shortest first, and goes
    ''' on with a longer one when a shorter leads to no file ("/tmp/ab" beside "/tmp/ab-home").
    ''' </summary>
    Private Function RestoreSlashes(restored As String, rest As String) As String
        If File.Exists(restored & rest) Then Return restored & rest
        For i As Integer = 1 To rest.Length - 1
            Dim folder As String = restored & rest.Substring(0, i)
            If folder.Length > 1 AndAlso Not folder.EndsWith("/") AndAlso rest(i) <> "/"c AndAlso Directory.Exists(folder) Then
                Dim found As String = RestoreSlashes(folder & "/", rest.Substring(i))
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

End Module

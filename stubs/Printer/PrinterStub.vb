''' <summary>
''' Stand-in for the label printer that src/Printer.vb sends raw label commands to. It listens on
''' a localhost TCP port and appends every label it receives (one connection = one label) to a
''' file, each label followed by a separator line.
''' Arguments: [port (default 9100)] [file (default ~/.snap-stubs/printer-labels.txt)]
''' </summary>
Module PrinterStub

    Public Const SEPARATOR As String = "----------------------------------------"

    Sub Main(args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 9100)
        Dim labelFile As String = If(args.Length > 1, args(1), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".snap-stubs", "printer-labels.txt"))
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(labelFile)))

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Printer stand-in listening on 127.0.0.1:{0}, labels go to {1}", port, labelFile)
        While True
            Try
                Using client As TcpClient = listener.AcceptTcpClient(), received As New MemoryStream()
                    ' The sender closes the connection after the label, so the label ends at EOF.
                    client.GetStream().CopyTo(received)
                    ' A connection that sends nothing (such as start.sh's port probe) is no label.
                    If received.Length > 0 Then
                        Dim label As String = Text.Encoding.ASCII.GetString(received.ToArray())
                        If Not label.EndsWith(vbLf) Then label &= vbLf
                        File.AppendAllText(labelFile, label & SEPARATOR & vbLf, Text.Encoding.ASCII)
                        Console.WriteLine("Label received ({0} bytes)", received.Length)
                    End If
                End Using
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End While
    End Sub

End Module

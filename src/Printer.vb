Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Sends raw label commands over TCP, with no reply read.
''' </summary>
Public Class Printer

    Public PORT_PRINT_ADDRESS As String
    Public bDisplayErrorOnPrintFail As Boolean = True
    Private _boxLblPrefix As String = "! 0 200 200 1000 1" & ControlChars.NewLine & _
        "LABEL" & ControlChars.NewLine & _
        "CONTRAST 1" & ControlChars.NewLine & _
        "TONE 0" & ControlChars.NewLine & _
        "SPEED 1" & ControlChars.NewLine & _
        "PAGE-WIDTH 600" & ControlChars.NewLine & _
        "BAR-SENSE" & ControlChars.NewLine & _
        ";// PAGE 0000000006001000" & ControlChars.NewLine

    Public Enum PrinterType
        DESKTOP = 0
        PORTABLE
    End Enum

    ''' <summary>
    ''' strIP is an IPv4 literal, optionally followed by ":port".
    ''' </summary>
    Public Sub New(ByVal strIP As String)
        PORT_PRINT_ADDRESS = strIP
    End Sub

    Public Function PrintLabel(ByVal strLabelCommand As String) As Boolean
        Dim bReturn As Boolean
        Dim sock As Socket = Nothing

        Try
            'Construct a socket and connect to the printer 
            sock = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)

            Dim strIP As String = PORT_PRINT_ADDRESS
            Dim strPortNum As String = "9100"

            'Get port from ip address, if there is no port, default to 9100
            If PORT_PRINT_ADDRESS.IndexOf(":") <> -1 Then
                Dim parts() As String = PORT_PRINT_ADDRESS.Split(":"c)
                ' Only exactly one colon splits the value. With more colons, the whole string
                ' is parsed as the address and port 9100 is used.
                If parts.Length = 2 Then
                    strIP = parts(0)
                    strPortNum = parts(1)
                End If
            End If

            ' A port outside 0 to 65535 makes IPEndPoint throw, which ends up in the Catch.
            Dim iPort As Integer = Convert.ToInt32(strPortNum, 10)
            ' IPAddress.Parse accepts address literals only, not host names.
            Dim printerAddress As IPAddress = IPAddress.Parse(strIP)
            Dim remoteEndpoint As New IPEndPoint(printerAddress, iPort)


            sock.Connect(remoteEndpoint)
            'Build CPCL label commands to the printer 
            Dim byData() As Byte = System.Text.Encoding.ASCII.GetBytes(strLabelCommand)

            ' The command was ASCII-encoded, so non-ASCII characters were sent as "?".
            sock.Send(byData)
            sock.Close()
            sock = Nothing

            bReturn = True
        Catch ex As Exception
            ' A socket left open by a failed connect, parse or send is closed.
            If sock IsNot Nothing Then sock.Close()
            ' When the flag is set, any failure is rethrown with Err.Number and
            ' Err.Description in the message. Otherwise False is returned.
            If bDisplayErrorOnPrintFail = True Then
                Throw New Exception("PRINT ERROR:" & ControlChars.NewLine & Err.Number & "=" & Err.Description)
            Else
                bReturn = False
            End If
        End Try

        ' True only when connect and send both completed.
        Return bReturn
    End Function

End Class

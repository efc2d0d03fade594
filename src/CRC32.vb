''' <summary>
''' CRC-32 (the reflected 0xEDB88320 polynomial) of text. FindChanges stores the checksum of a row
''' as 8 hex digits; Scheduler names tasks by the signature of a job.
''' </summary>
Public Class CRC32
    Private Shared _table() As UInteger = BuildTable()

    Private Shared Function BuildTable() As UInteger()
        Dim table(255) As UInteger
        For i As UInteger = 0 To 255
            Dim c As UInteger = i
            For k As Integer = 1 To 8
                If (c And 1UI) = 1UI Then
                    c = &HEDB88320UI Xor (c >> 1)
                Else
                    c >>= 1
                End If
            Next
            table(i) = c
        Next
        Return table
    End Function

    Public Function ComputeChecksum(ByVal s As String) As UInteger
        Dim crc As UInteger = &HFFFFFFFFUI
        For Each b As Byte In System.Text.Encoding.UTF8.GetBytes(s)
            crc = _table(CInt((crc Xor b) And &HFFUI)) Xor (crc >> 8)
        Next
        Return crc Xor &HFFFFFFFFUI
    End Function

    ''' <summary>
    ''' Always 8 hex digits, so it fits the fixed width of the .keys and .retry files.
    ''' </summary>
    Public Function ComputeChecksumString(ByVal s As String) As String
        Return ComputeChecksum(s).ToString("X8")
    End Function

    ''' <summary>
    ''' Used inside task names of the form Scout_SNAP_hash_part, so it holds hex digits only and
    ''' never an underscore.
    ''' </summary>
    Public Function ComputeSignature(ByVal s As String) As String
        Return ComputeChecksumString(s)
    End Function
End Class

' Named lists of command lines that can be written out as a Windows batch file. Every job lives in
' one shared list, persisted as XML in the settings folder. The named constructor adds each new
' job to that list, but only RemoveJobAt saves by itself, so other changes need an explicit Save.
' Load replaces the whole list, so jobs created before it are dropped from it.
Imports System.IO, System.Xml.Serialization, System.Runtime.Serialization
<Serializable()>
Public Class MasterJob
    ''' <summary>
    ''' Left for the XML serializer; it does not add the job to the shared list, because Load
    ''' assigns the deserialized list as a whole.
    ''' </summary>
    Private Sub New()

    End Sub
    Public Sub New(name As String)
        Me._Name = name
        Me._cmdList = New List(Of String)
        _masterJobList.Add(Me)
    End Sub
    Public Sub AddCommand(cmd As Command)
        Me._cmdList.Add(cmd.ToString)
    End Sub

    Public Function GetAllCommands() As List(Of String)
        Return _cmdList
    End Function

    ''' <summary>
    ''' Replaces in place without checking the index, so an index outside the list throws rather
    ''' than returning False.
    ''' </summary>
    Public Function ReplaceCommandAt(index As Integer, cmd As String) As Boolean
        Me._cmdList(index) = cmd
        Return True
    End Function

    ''' <summary>
    ''' Overwrites BatchDirectory plus Name plus .bat and returns only the file name, or Nothing if
    ''' any step throws.
    ''' </summary>
    Public Function MakeBatchFile() As String
        Dim path As String = BatchDirectory & Me.Name & ".bat"
        Dim sw As StreamWriter = Nothing
        Try
            sw = New StreamWriter(path, False)

            sw.WriteLine("@ECHO OFF")
            sw.WriteLine("REM SNAP generated batch file for master job scheduling")
            sw.WriteLine()
            ' When date /t gives weekday then month/day/year, tokens 2 to 4 are month, day and
            ' year, so mydate becomes year-month-day; other date formats give another order.
            sw.WriteLine("For /f ""tokens=2-4 delims=/ "" %%a in ('date /t') do (set mydate=%%c-%%a-%%b)")
            sw.WriteLine()
            ' The batch file runs its commands from the folder SNAP was started in when the file
            ' was written. /D changes the drive too.
            sw.WriteLine("CD /D " & Directory.GetCurrentDirectory())
            sw.WriteLine()
            sw.WriteLine("@ECHO ON")
            For Each cmd In Me.GetAllCommands
                ' 2>&1 sends errors to the same dated log as normal output. Each command appends,
                ' so the log keeps the output of all of them.
                sw.WriteLine(cmd & " >> """ & LogDirectory & "%mydate%.txt."" 2>&1")
                sw.WriteLine()
            Next
            ' Each stored command is parsed again, so its output file and the .keys and .retry
            ' files for its data type can be deleted.
            If Me.doCleanUp = True Then
                For Each cmd In Me.GetAllCommands 'cmd contains each command
                    Dim newCmd As New Command(cmd)
                    ' Quoted, since a path may hold spaces.
                    sw.WriteLine("del """ & newCmd.FileName & """")
                    sw.WriteLine("del """ & AppDirectory & newCmd.DataType & ".keys""")
                    sw.WriteLine("del """ & AppDirectory & newCmd.DataType & ".retry""")
                Next
            End If

            sw.WriteLine("@ECHO OFF")
            sw.Close()
            Return Name & ".bat"
        Catch ex As Exception
            If sw IsNot Nothing Then sw.Close()
            Return Nothing
        End Try
    End Function

    Public Overrides Function ToString() As String
        ' Joins the name and commands with single spaces and then drops the trailing space; with
        ' no commands the result is just the name.
        Dim str As String = Name & " "
        For Each cmd As String In Me._cmdList
            str &= cmd & " "
        Next
        str = str.Substring(0, str.Length - 1)
        Return str
    End Function

    <XmlElement("cmd")>
    Public _cmdList As List(Of String)
    Private _name As String
    Public Property Name() As String
        Get
            Return Me._name
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property
    Public doCleanUp As Boolean = False

    'static methods and fields for MasterJob interacting
    <NonSerialized()> _
    Private Shared _masterJobList As New List(Of MasterJob)

    Public Shared Function GetAllJobs() As List(Of MasterJob)
        Return _masterJobList
    End Function

    Public Shared Function GetJob(index As Integer) As MasterJob
        Return _masterJobList(index)
    End Function

    ''' <summary>
    ''' Returns the first job whose name matches exactly, or Nothing when none does.
    ''' </summary>
    Public Shared Function GetJob(name As String) As MasterJob
        For Each job As MasterJob In GetAllJobs()
            If job.Name = name Then
                Return job
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Only a bad index gives False; Save reports its own errors in a message box, so a failed save
    ''' still returns True.
    ''' </summary>
    Public Shared Function RemoveJobAt(index As Integer) As Boolean
        Try
            _masterJobList.RemoveAt(index)
            Save()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Shared Sub Save()
        Dim fileStream As FileStream = Nothing
        Dim fileName As String = SettingsDirectory & "\masterJobs.xml"
        Try
            ' Deleting and recreating the file leaves it empty, so appending writes from the start
            ' and no old content remains after the new XML.
            System.IO.File.Delete(fileName)
            System.IO.File.Create(fileName).Close()
            Dim serializer As New XmlSerializer(GetType(List(Of MasterJob)))
            fileStream = New FileStream(fileName, FileMode.Append)
            serializer.Serialize(fileStream, _masterJobList)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If fileStream IsNot Nothing Then fileStream.Close()
        End Try
    End Sub

    Public Shared Sub Load()
        Dim fileName As String = SettingsDirectory & "\masterJobs.xml"
        ' A missing file leaves the current list untouched, and so does a parse failure, because
        ' the list is assigned only after Deserialize returns.
        If System.IO.File.Exists(fileName) Then
            Dim fileStream As FileStream = Nothing
            Try
                Dim serializer As New XmlSerializer(GetType(List(Of MasterJob)))
                fileStream = New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                _masterJobList = DirectCast(serializer.Deserialize(fileStream), List(Of MasterJob))
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                If fileStream IsNot Nothing Then fileStream.Close()
            End Try
        End If
    End Sub
End Class

' Holds one command for the tool: the action to run, connection options, the import, export,
' delete, print or FTP settings, and an optional filter. A single command string is split into
' arguments by CmdToArgs, FromCommandLine walks those arguments and fills the fields through
' ExtractValue and Filter_StringToArrays, and Run fills blank connection options from
' Main.mySettings before handing the work to a Connector. ToString rebuilds an equivalent command
' string, which WriteXml stores and ReadXml parses back, so a command survives an XML round trip.
' The filter arrays and the three delimiter constants are shared by the parsing and writing sides
' and must stay in step.
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports System.Security.Cryptography

Public Class Command
    Implements IXmlSerializable

    ''' <summary>
    ''' Stays _notselected until a switch is parsed; Run dispatches on this value.
    ''' </summary>
    Private _action As Action = Action._notselected
    Private _filename As String = ""

    Private _username As String = ""
    Private _password As String = ""
    Private _columns As String = ""
    Private _columnTypes As String = ""
    ''' <summary>
    ''' "localhost" counts as unset: Run swaps it, like an empty value, for the website in the
    ''' settings.
    ''' </summary>
    Private _hostname As String = "localhost"
    ''' <summary>
    ''' The -1 default is below 120, so Run always takes the timeout from the settings unless a
    ''' value of 120 or more was given on the command line.
    ''' </summary>
    Private _timeout As Integer = -1
    Private _datatype As String = ""
    ''' <summary>
    ''' Raw filter text as read from the command line; Filter_StringToArrays splits it into the
    ''' filter arrays below.
    ''' </summary>
    Private _unParsedFilter As String = ""
    Private _verbose As Boolean = True
    Private _proxy As String = ""
    Private _direction As Direction = Direction._notselected
    Private _doHeaders As Boolean = False
    Private _printerAddress As String = ""
    ''' <summary>
    ''' 100 is also the value FromCommandLine uses when the command line stops before the batch
    ''' size.
    ''' </summary>
    Private _batchSize As Integer = 100
#Region "Ftp"
    ' ftp options
    Private _FtpDirection As String = ""
    Private _FtpHost As String = ""
    Private _FtpUsername As String = ""
    ''' <summary>
    ''' Holds the password only in protected form, as produced by ProtectedData.Protect with machine
    ''' scope, never as plain bytes.
    ''' </summary>
    Private _FtpPassword As Byte()
    Private _FtpDirectory As String = ""

    Public Property FtpDirectory() As String
        Get
            Return _FtpDirectory
        End Get
        Set(ByVal value As String)
            _FtpDirectory = value
        End Set
    End Property

    Public Property FtpPassword() As Byte()
        Get
            ' Decodes the protected bytes from their base64 form and unprotects them; with
            ' LocalMachine scope this only succeeds on the machine that protected them.
            Return ProtectedData.Unprotect(Convert.FromBase64String(FtpPassword64), Nothing, DataProtectionScope.LocalMachine)
        End Get
        Set(ByVal value As Byte())
            ' Protects the plain bytes before storing them, so the plain password is never kept in
            ' the field.
            _FtpPassword = ProtectedData.Protect(value, Nothing, DataProtectionScope.LocalMachine)
        End Set
    End Property

    ''' <summary>
    ''' Exposes the already protected bytes as base64, which is what ToString writes out and what
    ''' FromCommandLine reads back, so a round trip stores no plain password and does not protect
    ''' twice.
    ''' </summary>
    Public Property FtpPassword64() As String
        Get
            Dim password As String
            ' With no password set, an empty string is written rather than failing on a missing
            ' byte array.
            If _FtpPassword IsNot Nothing Then
                password = Convert.ToBase64String(_FtpPassword)
            Else
                password = ""
            End If
            Return password
        End Get
        Set(ByVal value As String)
            Try
                ' The decoded bytes are stored as they are, because the text is expected to be the
                ' protected form that the getter wrote.
                _FtpPassword = Convert.FromBase64String(value)
            Catch ex As Exception
                ' On bad base64 the previous value of the field is kept and only a message box is
                ' shown.
                MsgBox("Password could not be loaded")
            End Try
        End Set
    End Property

    Public Property FtpUsername() As String
        Get
            Return _FtpUsername
        End Get
        Set(ByVal value As String)
            _FtpUsername = value
        End Set
    End Property


    Public Property FtpHost() As String
        Get
            Return _FtpHost
        End Get
        Set(ByVal value As String)
            _FtpHost = value
        End Set
    End Property


    Public Property FtpDirection() As String
        Get
            Return _FtpDirection
        End Get
        Set(ByVal value As String)
            _FtpDirection = value
        End Set
    End Property
#End Region

#Region "Import-export properties"
    Public Property BatchSize() As Integer
        Get
            Return _batchSize
        End Get
        Set(ByVal value As Integer)
            _batchSize = value
        End Set
    End Property
    Public Property HasHeaders() As Boolean
        Get
            Return _doHeaders
        End Get
        Set(ByVal value As Boolean)
            _doHeaders = value
        End Set
    End Property


    Public Property Columns() As String
        Get
            Return _columns
        End Get
        Set(ByVal value As String)
            ' A null value is stored as an empty string, so ToString and the comparisons never see
            ' Nothing here.
            If value Is Nothing Then value = ""
            _columns = value
        End Set
    End Property

    Public Property Printer() As String
        Get
            Return _printerAddress
        End Get
        Set(ByVal value As String)
            _printerAddress = value
        End Set
    End Property

    Public Property ColumnTypes() As String
        Get
            Return _columnTypes
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = ""
            _columnTypes = value
        End Set
    End Property

    Public Property DataType() As String
        Get
            Return _datatype
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = ""
            ' if the data type has changed then force the columns
            ' list to be reset
            If _datatype <> value Then
                _columns = ""
            End If
            _datatype = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return _filename
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = ""
            _filename = value
        End Set
    End Property

    Public ReadOnly Property Direction() As Direction
        Get
            Return _direction
        End Get
    End Property

    ''' <summary>
    ''' Parallel filter arrays: index k of the column, operator and value arrays together form one
    ''' where condition, and index k of the two order-by arrays forms one sort key. They stay
    ''' Nothing until Filter_StringToArrays fills them.
    ''' </summary>
    Friend _whereColumns() As String = Nothing
    Friend _whereOperators() As String = Nothing
    Friend _whereValues() As String = Nothing
    Friend _orderByColumns() As String = Nothing
    Friend _orderByDirs() As String = Nothing

    ''' <summary>
    ''' Separates the groups of a filter string, for example "Name Qty^^^= &gt;^^^Bob 5" gives three
    ''' groups of columns, operators and values.
    ''' </summary>
    Friend Const _arrayDelimiter As String = "^^^" ' used to delimit columns/operators/values from orderbys.
    ''' <summary>
    ''' Passed on to Connector.Export together with the space delimiter.
    ''' </summary>
    Friend Const _twoValueDelimiter As String = "%%%"
    ''' <summary>
    ''' Stands in for a space inside a where value, since plain spaces separate the values of one
    ''' group.
    ''' </summary>
    Friend Const _spaceDelimiter As String = "&&&"

#End Region

#Region "C-tor"
    Public Sub New()
        ' The worker field is cleared in every constructor; Run takes its worker as a parameter
        ' instead.
        worker = Nothing
    End Sub


    Public Sub New(ByVal dir As Direction)
        worker = Nothing
        _direction = dir
        ' Building from a direction alone marks the command as import-export, so Run goes straight
        ' to the direction dispatch.
        _action = Action.ImportExport
    End Sub

    Public Sub New(ByVal cmd As String)
        ' The whole string is tokenised first, with the leading program token removed, then parsed
        ' like ordinary arguments.
        MyClass.New(CmdToArgs(cmd))
    End Sub

    Public Sub New(ByVal args() As String)
        worker = Nothing
        FromCommandLine(args)
    End Sub

    Private Sub FromCommandLine(ByVal args As String())
        ' Parses the command line into options/parameters
        For i As Integer = 0 To args.Length - 1
            Dim argument As String = args(i)
            ' Switches are matched case-insensitively; each value-taking case advances i through
            ' ExtractValue so the value is not read again as a switch.
            Select Case argument.ToLower
                Case "/help", "/?"
                    _action = Action.ShowHelp
                    Exit Sub ' Help takes precendence and is the only one shown.
                Case "/quota"
                    _action = Action.ShowQuota
                Case "/test"
                    _action = Action.TestConnection
                Case "/timeout"
                    ExtractValue(args, i, _timeout)
                Case "/username"
                    ExtractValue(args, i, _username)
                Case "/password"
                    ExtractValue(args, i, _password)
                Case "/host"
                    ExtractValue(args, i, _hostname)
                Case "/proxy"
                    ExtractValue(args, i, _proxy)
                    ' An address that does not parse as an absolute URI is reported as an argument
                    ' error, with examples in the message.
                    Dim result As Uri = Nothing
                    If Uri.TryCreate(_proxy, UriKind.Absolute, result) = False Then
                        Main.SetError(String.Format("'{0} is not a valid proxy address.{1}" & _
                     "Examples:{1}http://YourProxyServer{1}" & _
                     "http://YourProxyServer:8080'", _proxy, vbNewLine), Errors.InvalidCommandLineArguments, Nothing)
                    End If
                Case "/export", "/import", "/delete", "/print", "/ftp"
                    ' these are only allowed once and are the main events
                    ' type of commands after the date type is a * seperated
                    _action = Action.ImportExport
                    ' A second action switch finds _direction already different from the enum's
                    ' default value and raises the "only once" error.
                    If _direction <> Nothing Then
                        Main.SetError("/import /export /delete /print /ftp can only be used once and only one can be used.", Errors.InvalidCommandLineArguments, Nothing)
                    End If
                    ' The switch text without its slash is parsed into Direction ignoring case, so
                    ' "/ftp" gives Direction.FTP.
                    _direction = System.Enum.Parse(GetType(Direction), argument.Substring(1, Len(argument) - 1), True)
                    If _direction = Direction.FTP Then
                        ExtractValue(args, i, _FtpDirection)
                        ' A "?" value stops reading the remaining positional values for this
                        ' switch, leaving "?" in the field for later handling; the loop moves on
                        ' to the next argument.
                        If _FtpDirection = "?" Then Continue For
                        ExtractValue(args, i, _FtpHost)
                        If _FtpHost = "?" Then Continue For
                        ExtractValue(args, i, _FtpDirectory)
                        If _FtpDirectory = "?" Then Continue For
                        ExtractValue(args, i, _filename)
                        If _filename = "?" Then Continue For
                        ExtractValue(args, i, _FtpUsername)
                        If _FtpUsername = "?" Then Continue For
                        Dim password = ""
                        ExtractValue(args, i, password)
                        ' Goes through FtpPassword64, so the text is taken as base64 of protected
                        ' bytes, matching what ToString writes.
                        FtpPassword64 = password
                    Else
                        ExtractValue(args, i, _datatype)
                        If _datatype = "?" Then Continue For
                        ExtractValue(args, i, _columns)
                        If _columns = "?" Then Continue For
                        ExtractValue(args, i, _filename)
                        If _filename = "?" Then Continue For
                        ' The filter or printer slot is optional; with no more arguments the
                        ' header flag and batch size are not read and keep their current values.
                        If i + 1 < args.Length Then
                            If _direction = Direction.Print Then
                                ExtractValue(args, i, _printerAddress)
                            Else
                                ExtractValue(args, i, _unParsedFilter)
                                ' On a filter with the wrong number of groups the raw text is
                                ' cleared and any filter arrays already set are left alone.
                                If Filter_StringToArrays() = False Then
                                    MsgBox("Malformed filter string", MsgBoxStyle.Critical)
                                    _unParsedFilter = Nothing
                                End If
                            End If

                            If i + 1 < args.Length Then
                                ' Parsed with Boolean.TryParse through ExtractValue, so "True" or
                                ' "False" as written by ToString are accepted.
                                ExtractValue(args, i, _doHeaders)
                            Else
                                _doHeaders = False ' Backwards compatibility
                            End If
                            If i + 1 < args.Length Then
                                ExtractValue(args, i, _batchSize)
                            Else
                                _batchSize = 100 ' Backwards compatibility
                            End If
                        End If
                    End If
                Case Else
                    Main.SetError(String.Format("Unexpected argument '{0}'", argument), Errors.InvalidCommandLineArguments, Nothing)

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Declared WithEvents; Run shadows it with its own worker parameter, which is the one passed
    ''' to the Connector.
    ''' </summary>
    Private WithEvents worker As CustomBackgroundWorker

    Public Sub Run(Optional ByVal worker As CustomBackgroundWorker = Nothing)
        ' See if the supplied username-password is null
        ' if so, read it from the settings.
        If _hostname = Nothing OrElse _hostname = "" OrElse _hostname = "localhost" Then _hostname = Main.mySettings.Website
        If _username = Nothing OrElse _username = "" Then _username = Main.mySettings.Username
        If _password = Nothing OrElse _password = "" Then _password = Main.mySettings.UnencryptedPassword
        If _timeout < 120 Then _timeout = Main.mySettings.Timeout
        If _proxy = Nothing OrElse _proxy = "" Then _proxy = Main.mySettings.Proxy

        ' Create the connection
        Dim conn As New Connector(_hostname, _username, _password, _timeout, _proxy, worker)

        Select Case _action
            Case Action.ShowHelp
                ShowUseage()
            Case Action.ShowQuota
                conn.ShowQuota()
                ' Quota and test end the whole process with the NothingToDo code instead of
                ' returning to the caller.
                Environment.Exit(Errors.NothingToDo)
            Case Action.TestConnection
                conn.RunTest()
                Console.WriteLine("Successful test.")
                Environment.Exit(Errors.NothingToDo)
            Case Action.ImportExport
                Select Case _direction
                    Case Direction.Import
                        conn.Import(Me)
                    Case Direction.Export
                        ' Sends both the datatype and filename to the connector.

                        Dim delimiters(1) As String
                        delimiters(0) = _twoValueDelimiter
                        delimiters(1) = _spaceDelimiter

                        ' Export receives the individual fields and filter arrays rather than the
                        ' command object, plus both delimiters so the connector can decode the
                        ' values.
                        conn.Export(_datatype, _filename, _columns, _verbose, _whereColumns, _whereOperators, _whereValues, _orderByColumns, _orderByDirs, delimiters, _doHeaders)
                        Return
                    Case Direction.Delete
                        conn.Delete(Me)
                    Case Direction.Print
                        conn.Print(Me)
                    Case Direction.FTP
                        conn.FTP(Me)
                End Select
            Case Action._notselected
                ' No action switch was found; the error is only raised when no direction was set
                ' either.
                If _direction = Nothing Then _
                    Main.SetError(String.Format("Missing argument {0}", "/import or /export"), Errors.InvalidCommandLineArguments, Nothing)
            Case Else
                ' do nothing
        End Select

    End Sub


    Private Shared Function CmdToArgs(ByVal cmd As String) As String()
        ' changes a single string into commands line args
        Dim args As New ArrayList
        Dim inString As Boolean = False
        Dim currArg As String = ""
        For i As Integer = 0 To Len(cmd) - 1
            ' A quote followed by another quote is kept as a literal character. Only the last
            ' quote of such a run toggles quoting, and toggling quotes are not kept. A pair of
            ' quotes standing alone, as ToString writes an empty value, is an empty argument.
            If cmd(i) = """" AndAlso currArg = "" AndAlso Not inString AndAlso i < Len(cmd) - 1 AndAlso cmd(i + 1) = """" AndAlso (i + 2 >= Len(cmd) OrElse cmd(i + 2) = " ") Then
                args.Add("")
                i += 1
            ElseIf cmd(i) = """" AndAlso (i >= Len(cmd) - 1 OrElse cmd(i + 1) <> """") Then
                ' A quote that is not followed by another quote toggles quoting, and spaces inside
                ' quotes are kept, so `"my file.csv"` becomes one argument without its quotes.
                inString = Not inString
            ElseIf cmd(i) = " " AndAlso Not inString Then
                ' Runs of spaces outside quotes produce no empty arguments.
                If currArg = "" Then
                Else
                    args.Add(currArg)
                    currArg = ""
                End If
            Else
                currArg &= cmd(i)
            End If
        Next
        ' An unbalanced quote is an error for the whole string, since the argument boundaries can
        ' no longer be known.
        If inString Then Throw New Exception("Missing '""' in command.")
        If currArg <> "" Then
            args.Add(currArg)
        End If
        ' The first token is the program name, as written first by ToString, so it is dropped; a
        ' string with no tokens at all leaves nothing to remove and RemoveAt throws.
        args.RemoveAt(0)
        Return args.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' Reads the argument after position i into field and advances i past it. Because field is
    ''' passed ByRef as Object, a typed field given by the caller is converted in and copied back on
    ''' return, so its runtime type picks the parse route.
    ''' </summary>
    Private Sub ExtractValue(ByVal args() As String, ByRef i As Integer, ByRef field As Object)
        Dim FieldType = field.GetType
        Dim Value = ""
        Dim oValue = args(i)
        Try
            ' A switch with no value after it fails here with an index error, which is caught
            ' below and reported as an invalid argument.
            Value = args(i + 1) ' This is a string to parse. Connot Exract and parse at the same time...
            If Not FieldType.IsEnum Then
                ' TryParse(Type, ValueToTest, OutPutObject)
                If FieldType.GetMember("TryParse").Length Then ' Can TryParse in the "new" way
                    Dim Params(1) As Object
                    Params(0) = Value           ' Value to parse
                    Params(1) = field           ' Ref to store data in (a field is still OK to pass ByRef)
                    ' The shared TryParse is called by reflection with the value and the field; on
                    ' success reflection writes the parsed result back into Params(1).
                    If Not CBool(FieldType.InvokeMember("TryParse", Reflection.BindingFlags.InvokeMethod, Nothing, field, Params)) Then
                        Throw New FormatException("Could not parse value in ExtractValue")
                    End If
                    ' Copies the parsed value out of the parameter array, since reflection updates
                    ' the array slot and not the field itself.
                    field = Params(1)
                Else ' Field must be a string...
                    field = Value
                End If
            End If
            ' Increment  value Find the next commandline arguemnt
            i += 1
        Catch ex As Exception
            Dim err As String
            If FieldType.IsEnum Then
                ' Enum fields are never assigned above, so this message, listing the allowed
                ' names, only comes from a failure such as a missing value.
                err = String.Format("Invalid Argument." & vbNewLine & "Expected one of {0} after '{1}' found '{2}'", Output.GetEnumList(FieldType), oValue, Value)
            Else
                ' Uses the type name in the message, with Int32 shown as Integer, for example
                ' "Expected Integer after '/timeout' found 'abc'".
                err = String.Format("Invalid Argument." & vbNewLine & "Expected {0} after '{1}' found '{2}'", FieldType.Name.Replace("Int32", "Integer"), oValue, Value)
            End If
            Main.SetError(err, Errors.InvalidCommandLineArguments, Nothing)
        End Try
    End Sub

#End Region

#Region "Formatting"


    Public Shared Sub ShowUseage()
        Console.WriteLine("")
        Console.WriteLine("Imports and exports topShelf information.")
        Console.WriteLine("Snap [<action> | <test action>]  [<connection options>]")
        Console.WriteLine("")
        Console.WriteLine("<action>")
        Console.WriteLine("  ([/import] | [/export] | [/delete] | [/print]) [datatype] [columns] [filename] ([filters] | [printer])")
        Console.WriteLine("    /import       Import data into topShelf.")
        Console.WriteLine("    /export       Export data from topShelf.")
        Console.WriteLine("    /delete       Delete data from topShelf.")
        Console.WriteLine("    /print        Print labels from csv.")
        Console.WriteLine("    datatype      Data type to import or export. ")
        Console.WriteLine("                     Use ? for a current list of datatypes")
        Console.WriteLine("    columns       List of column names separated by commas to import/export.")
        Console.WriteLine("                     Use ? to get a current list of available columns. ")
        Console.WriteLine("                     NOTE: Column names are case and white sensitive.")
        Console.WriteLine("    filename      File to import/export")
        Console.WriteLine("    filters       Structured string for filters when exporting")
        Console.WriteLine("    printer       IP:Port of printer to print to")
        Console.WriteLine("<test action>")
        Console.WriteLine("  [/test] [/help] [/?] [/quota]")
        Console.WriteLine("    /test         Test the connection only.")
        Console.WriteLine("    /help         Show this help.")
        Console.WriteLine("    /?            Show this help.")
        Console.WriteLine("    /quota        Show import/export quota.")
        ' A non-zero largest window height is taken as True, so the pause only runs when there is
        ' a console window to pause in.
        If System.Console.LargestWindowHeight Then
            Console.Write("Press any key to continue....")
            Console.ReadKey(True)
            ' Moves the cursor up two rows so the lines that follow, including the run of spaces
            ' below, are written over the pause prompt.
            Console.SetCursorPosition(Console.CursorLeft, Console.CursorTop - 2)
            Console.WriteLine("")
        End If
        Console.WriteLine("")
        If System.Console.LargestWindowHeight Then
            Console.WriteLine("                                         ")
        End If
        Console.WriteLine("<connection options>")
        Console.WriteLine("  [/username xx] [/[password xx] [/host xx] [/proxy xx] [/timeout n]")
        Console.WriteLine("    /username     Username to connect to topShelf with.")
        Console.WriteLine("    /password     Password to connect to topShelf with.")
        Console.WriteLine("    /host         Host name to connect to.")
        Console.WriteLine("    /proxy        Proxy server to use when connecting to the web.")
        Console.WriteLine("    /timeout      Number of seconds to wait before failing. Default is 120.")
        Console.WriteLine("")
        Console.WriteLine("<filename>")
        Console.WriteLine("  [drive:][path][filename]")
    End Sub

    Public Function isImportExport() As Boolean
        If _action = Action.ImportExport Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds a command string that FromCommandLine can read back, so the order of values here
    ''' must match the order it reads them in.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim cmdLine As String = "Snap.exe "
        Select Case _action
            Case Action.ShowHelp
                cmdLine &= "/?"
            Case Action.ShowQuota
                cmdLine &= "/quota"
            Case Action.TestConnection
                cmdLine &= "/test"
            Case Action.ImportExport
                cmdLine += "/" & _direction.ToString.ToLower & " "
                If Direction = Direction.FTP Then
                    cmdLine += Me.FtpDirection & " "
                    ' Host, directory, file name and password are quoted so that an empty or
                    ' spaced value still stays one argument; the FTP direction and username are
                    ' written bare.
                    cmdLine += """" & Me.FtpHost & """ "
                    cmdLine += """" & Me.FtpDirectory & """ "
                    cmdLine += """" & Me.FileName & """ "
                    cmdLine += Me.FtpUsername & " "
                    cmdLine += """" & Me.FtpPassword64 & """"
                Else
                    cmdLine &= _datatype & " "
                    cmdLine &= _columns & " "
                    ' The file name is quoted only when it contains a space, which is enough for
                    ' CmdToArgs to keep it as one argument.
                    If _filename.IndexOf(" ") <> -1 Then
                        cmdLine &= """" & _filename & """"
                    Else
                        cmdLine &= _filename
                    End If
                    If _direction = Direction.Print Then
                        cmdLine &= " """ & _printerAddress & """"
                    Else
                        ' cannot distinguish between the three parameters, so use ^^^ as delimiter
                        Dim startLen As Integer = cmdLine.Length
                        If _whereColumns IsNot Nothing AndAlso _whereColumns.Length Then
                            cmdLine &= " """
                            For Each col In _whereColumns
                                cmdLine &= col + " "
                            Next
                            cmdLine = RTrim(cmdLine)
                            cmdLine &= _arrayDelimiter

                            For Each op In _whereOperators
                                cmdLine &= op + " "
                            Next
                            cmdLine = RTrim(cmdLine)
                            cmdLine &= _arrayDelimiter

                            For Each value In _whereValues
                                ' Spaces inside a where value become the space delimiter so the
                                ' value is not split into several values when read back.
                                cmdLine &= value.Replace(" ", _spaceDelimiter) + " "
                            Next
                            cmdLine = RTrim(cmdLine)
                        End If

                        If _orderByColumns IsNot Nothing AndAlso _orderByColumns.Length Then
                            ' With where groups already written the sort groups follow after a
                            ' group delimiter; otherwise they open the quoted filter themselves,
                            ' giving the two-group form.
                            If cmdLine.Length > startLen Then
                                cmdLine &= _arrayDelimiter
                            Else
                                cmdLine &= " """
                            End If
                            For Each col In _orderByColumns
                                cmdLine &= col + " "
                            Next
                            cmdLine = RTrim(cmdLine)
                            cmdLine &= _arrayDelimiter

                            For Each orderDir In _orderByDirs
                                cmdLine &= orderDir + " "
                            Next
                            cmdLine = RTrim(cmdLine)
                        End If
                        ' For example where Name = "Bob Smith" sorted by Name asc writes
                        ' "Name^^^=^^^Bob&&&Smith^^^Name^^^asc", five groups.
                        If cmdLine.Length > startLen Then
                            cmdLine &= """"
                        ElseIf cmdLine.Length = startLen Then
                            ' With no filter a quoted "#" is written, so the header flag and batch
                            ' size keep their positions; Filter_StringToArrays treats "#" as no
                            ' filter.
                            cmdLine &= " ""#"""
                        End If

                    End If
                    ' The header flag is written as "True" or "False" and the batch size as a
                    ' number, matching what ExtractValue parses back.
                    cmdLine &= " " & _doHeaders
                    cmdLine &= " " & _batchSize
                End If
        End Select
        Return cmdLine
    End Function

#End Region


    Public Function GetSchema() As XmlSchema Implements IXmlSerializable.GetSchema
        Return Nothing
    End Function

    Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
        ' read the command line option from the xml node.
        ' this can be in either format:
        ' Execute folder\file.exe [/?] [/test][/import | /export][/datatype] [/column schema][/tempfile ...
        ' or
        ' [file.exe] [/?] [tbd]
        ' any case is allowed for a command
        ' both forms write out the config in the result format

        FromCommandLine(CmdToArgs(reader.ReadString))
        reader.ReadEndElement()
    End Sub

    Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
        ' Writes only the command string as element text; ReadXml parses the same text back.
        writer.WriteString(Me.ToString)
    End Sub

    Public Function Filter_StringToArrays() As Boolean
        ' test if it is empty or #
        If String.IsNullOrEmpty(_unParsedFilter) OrElse _unParsedFilter = "#" Then
            Return True
        End If

        Dim filterArr() As String = Split(_unParsedFilter, _arrayDelimiter)
        ' Only three layouts are valid: 2 groups for sort only, 3 for where only, 5 for where and
        ' sort.
        Select Case filterArr.Length
            Case 2, 3, 5
            Case Else
                Return False
        End Select

        If filterArr.Length = 3 OrElse filterArr.Length = 5 Then
            ' Each group is split on single spaces, so the column, operator and value groups must
            ' hold the same count of entries to stay aligned by index.
            _whereColumns = filterArr(0).Split(" "c)
            _whereOperators = filterArr(1).Split(" "c)
            _whereValues = filterArr(2).Split(" "c)
        End If
        If filterArr.Length = 5 Then
            _orderByColumns = filterArr(3).Split(" "c)
            _orderByDirs = filterArr(4).Split(" "c)
        ElseIf filterArr.Length = 2 Then
            ' In the two-group form the first group holds sort columns, not where columns.
            _orderByColumns = filterArr(0).Split(" "c)
            ' Split with no separators splits on any white space, whereas the other groups split
            ' on single spaces only.
            _orderByDirs = filterArr(1).Split()
        End If
        Return True
    End Function

    ' Used to force a change of DataType
    Public Sub ForceChangeDataType(ByVal dt As String)
        ' Sets the data type without the column reset done by the DataType setter, so the current
        ' column list is kept.
        _datatype = dt
    End Sub
End Class

''' <summary>
''' Enumerations for the command choices: an action, a transfer direction and a file-transfer
''' direction, each with a first member _notselected that defaults to zero, plus negative error
''' codes.
''' </summary>
Public Enum Action As Integer
    _notselected
    ShowHelp
    ImportExport
    TestConnection
    ShowQuota
End Enum

Public Enum Direction As Integer
    _notselected
    Import
    Export
    Delete
    Print
    FTP
    Template
End Enum

Public Enum FTPDirection As Integer
    _notselected
    Put
    [Get]
End Enum


Public Enum Errors As Integer

    ''' <summary>
    ''' Adding 3840 to Integer.MinValue sets the top bit plus 0xF00, which gives the hex shown.
    ''' Every code here is negative.
    ''' </summary>
    InvalidCommandLineArguments = Integer.MinValue + 3840 '(&H80000F00)
    NothingToDo = Integer.MinValue + 3841 '(&H80000F01)
    ConnectionError = Integer.MinValue + 3842 '(&H80000F02)
    FileError = Integer.MinValue + 3843 '(&H80000F03)
    ImportError = Integer.MinValue + 7936 '(&H80001F00)
    ExportError = Integer.MinValue + 12032 '(&H80002F00)

End Enum

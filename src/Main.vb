' Entry point and shared state: it creates the batch and log folders under the user's documents
' folder and loads settings. With no arguments it loads saved master jobs and opens the setup
' form. With arguments it runs a single command in console mode. Errors and problems go to Output,
' and the error control stored here is kept for other code to read.
Imports System.Environment

Module Main
    Public AppDirectory As String = GetFolderPath(SpecialFolder.Personal) + "\SNAP\"
    Public BatchDirectory As String = AppDirectory + "\batch\"
    Public LogDirectory As String = AppDirectory + "\logs\"
    Public SettingsDirectory As String = AppDirectory
    Public mySettings As Settings
    Private _ctlError As Control = Nothing
    ''' <summary>
    ''' Starts True, and Main sets it to False only on the form path; isConsole reports it.
    ''' </summary>
    Private _bConsole As Boolean = True
    Public Function isConsole() As Boolean
        Return _bConsole
    End Function

    ''' <summary>
    ''' A null control is stored too, but only a non-null one is cleared, and only when bClear is
    ''' True.
    ''' </summary>
    Public Sub SetErrorDestination(ctl As Control, Optional bClear As Boolean = True)
        _ctlError = ctl
        If (_ctlError IsNot Nothing) Then
            If bClear = True Then
                ctl.Text = ""
            End If
        End If
    End Sub

    Public Function GetErrorDestination() As Control
        Return _ctlError
    End Function

    <STAThread()>
    Public Sub Main(args() As String)
        If Not IO.Directory.Exists(BatchDirectory) Then
            IO.Directory.CreateDirectory(BatchDirectory)
        End If
        If Not IO.Directory.Exists(LogDirectory) Then
            IO.Directory.CreateDirectory(LogDirectory)
        End If
        mySettings = Settings.Load()
        If args.Length < 1 Then
            _bConsole = False
            MasterJob.Load() 'prep job list of masterjobs
            Dim form As New frmSetup2()
            form.ShowDialog()
        Else
            Try
                _bConsole = True
                Dim cmd As New Command(args)
                cmd.Run(Nothing)
            Catch ex As Exception
                System.Console.ForegroundColor = ConsoleColor.Red
                System.Console.WriteLine(ex)
                System.Console.ResetColor()
                System.Console.ReadLine()
            End Try
        End If
    End Sub

    Public Sub SetError(errorMsg As String, er As Errors, Optional addlMsgs() As String = Nothing)
        Output.ShowError(errorMsg, er, addlMsgs)
    End Sub

    Public Sub SetProblem(msgHeader As String, Optional addlMsgs() As String = Nothing)
        Output.ShowProblem(msgHeader, addlMsgs)
    End Sub
End Module

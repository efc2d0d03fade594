''' <summary>
''' Runs Snap.exe under Mono the way a user does, with its own home folder so that ~/SNAP starts
''' empty, and gives back what it printed and its exit code.
''' </summary>
Public Class SnapProcess
    Public Const Host As String = "127.0.0.1"
    Public Const User As String = "snapuser"
    Public Const Password As String = "snappass"

    Public ReadOnly Home As String
    Public ExitCode As Integer
    Public StdOut As String
    Public StdErr As String

    Public Sub New()
        Home = Path.Combine(Path.GetTempPath(), "snaptest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Home)
    End Sub

    ''' <summary>
    ''' The program's folder, ~/SNAP, where it keeps .keys, .retry and log files.
    ''' </summary>
    Public ReadOnly Property SnapDir As String
        Get
            Return Path.Combine(Home, "SNAP")
        End Get
    End Property

    ''' <summary>
    ''' Runs with the given arguments; withLogin adds the stand-in service's host and credentials.
    ''' </summary>
    Public Function Run(withLogin As Boolean, ParamArray args() As String) As SnapProcess
        Using p = Start(withLogin, args)
            p.StandardInput.Close()
            Dim errTask = p.StandardError.ReadToEndAsync()
            StdOut = p.StandardOutput.ReadToEnd()
            StdErr = errTask.Result
            p.WaitForExit()
            ExitCode = p.ExitCode
        End Using
        Return Me
    End Function

    Public Function Start(withLogin As Boolean, ParamArray args() As String) As Process
        ' The login goes first: after a job's optional values, the next argument is read as one.
        Dim all As New List(Of String)
        If withLogin Then all.AddRange({"/host", Host, "/username", User, "/password", Password})
        all.AddRange(args)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Snap.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", all.Select(Function(a) """" & a & """")))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.RedirectStandardInput = True
        psi.WorkingDirectory = Home
        psi.EnvironmentVariables("HOME") = Home
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ''' <summary>
    ''' Imports the given "PartName,Description,Cost" rows into the service as a parts job.
    ''' </summary>
    Public Function ImportParts(ParamArray rows() As String) As SnapProcess
        WriteFile("parts.csv", {"PartName,Description,Cost"}.Concat(rows).ToArray())
        Return Run(True, "/import", "parts", "PartName,Description,Cost", "parts.csv", "#", "True")
    End Function

    Public Function WriteFile(name As String, ParamArray lines() As String) As String
        Dim file = Path.Combine(Home, name)
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function
End Class

' Keeps the user's account, host, proxy and timeout settings and stores them as one
' binary-serialized object in settings.dat under Main.SettingsDirectory. The password is held only
' in its DPAPI-protected form and is decrypted on every read. Save writes the whole object,
' creating the folder if needed. Load reads it back through a binder limited to this type and
' falls back to a default instance when anything fails.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' This class persists user entered settings defined 
''' in the job-specific options
''' </summary>
<Serializable()> _
Public Class Settings
    Private _username As String
    Private _website As String
    Private _password() As Byte
    Private _proxy As String
    ''' <summary>
    ''' Default for new instances, including the one Load returns on failure; a deserialized object
    ''' keeps whatever value was saved.
    ''' </summary>
    Private _timeout As Integer = 120

    Public Property Timeout As Integer
        Get
            Return _timeout
        End Get
        Set(value As Integer)
            _timeout = value
        End Set
    End Property

    Public Property Proxy As String
        Get
            Return _proxy
        End Get
        Set(value As String)
            _proxy = value
        End Set
    End Property

    Public Property Username As String
        Get
            Return _username
        End Get
        Set(value As String)
            _username = value
        End Set
    End Property

    Public Property Website As String
        Get
            ' Upon default, override to the default service host unless declared otherwise
            If String.IsNullOrEmpty(_website) Then
                Return "ws.snapservice.example"
            Else
                Return _website
            End If
        End Get
        Set(value As String)
            _website = value
        End Set
    End Property

    ''' <summary>
    ''' Protected with machine scope, so the stored bytes decrypt only on the machine that wrote
    ''' them, for any user on it; the getter decrypts a fresh copy on each call.
    ''' </summary>
    Public Property Password() As Byte()
        Get
            ' decrypt and return
            Return ProtectedData.Unprotect(_password, Nothing, DataProtectionScope.LocalMachine)

        End Get
        Set(ByVal value() As Byte)
            ' Set the password variable
            _password = ProtectedData.Protect(value, Nothing, DataProtectionScope.LocalMachine)

        End Set
    End Property

    ''' <summary>
    ''' Decodes as UTF-16, so the bytes given to Password must have been encoded with
    ''' Encoding.Unicode for this to round-trip.
    ''' </summary>
    Public ReadOnly Property UnencryptedPassword() As String
        Get
            ' decrypt and return
            Return Encoding.Unicode.GetString(Password)
        End Get
    End Property

    Public Sub Save()

        ' serialize the object
        Dim formatter As New BinaryFormatter

        Try

            Dim filePath As String = Main.SettingsDirectory

            If Not Directory.Exists(filePath) Then
                Directory.CreateDirectory(filePath)
            End If

            Dim stream As New FileStream(filePath & "\settings.dat", FileMode.OpenOrCreate, FileAccess.Write, FileShare.None)
            formatter.Serialize(stream, Me)
            stream.Close()
        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    Public Shared Function Load() As Settings

        Try

            ' deserialize object
            Dim formatter As New BinaryFormatter
            ' only allow the settings type to be read back from the file
            formatter.Binder = New SettingsBinder
            Dim filePath As String = Main.SettingsDirectory


            ' Using closes the file when Deserialize throws too, so a later Save can open it.
            Using stream As New FileStream(filePath & "\settings.dat", FileMode.Open, FileAccess.Read, FileShare.None)
                Dim s As Settings = DirectCast(formatter.Deserialize(stream), Settings)
                Return s
            End Using

        Catch ex As Exception
            ' A missing file, unreadable data or a rejected type all end here, so callers always
            ' get a usable object with default values.
            Return New Settings
        End Try

    End Function

    Private NotInheritable Class SettingsBinder
        Inherits SerializationBinder

        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            ' Only the full type name is checked and the assembly name is ignored; any other type
            ' name throws, which Load turns into a default Settings.
            If typeName = GetType(Settings).FullName Then
                Return GetType(Settings)
            End If
            Throw New SerializationException("Unexpected type in settings file: " & typeName)
        End Function
    End Class

End Class

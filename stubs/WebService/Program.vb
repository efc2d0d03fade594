' Stand-in for the program's web service: hosts Dump.asmx and notification.asmx (SOAP 1.1 by
' SoapCore) on Kestrel, http and https, on this machine's loopback addresses only, with HTTP basic
' credentials. Settings: section "Stub" of appsettings.json, or arguments like --Stub:Password=x.

Module Program
    Private _user As String
    Private _password As String

    Sub Main(args As String())
        Dim builder As WebApplicationBuilder = WebApplication.CreateBuilder(New WebApplicationOptions With {
            .Args = args, .ContentRootPath = AppContext.BaseDirectory})
        Dim cfg As IConfigurationSection = builder.Configuration.GetSection("Stub")
        _user = cfg.GetValue("User", "")
        _password = cfg.GetValue("Password", "")

        builder.WebHost.ConfigureKestrel(
            Sub(k)
                Dim cert As X509Certificate2 = LoadCertificate(cfg)
                For Each host As String In cfg.GetValue("Hosts", "127.0.0.1").Split(","c)
                    Dim ip As IPAddress = IPAddress.Parse(host.Trim())
                    If ip.AddressFamily = AddressFamily.InterNetworkV6 AndAlso Not Socket.OSSupportsIPv6 Then Continue For
                    k.Listen(ip, cfg.GetValue("HttpPort", 80))
                    If cert IsNot Nothing Then k.Listen(ip, cfg.GetValue("HttpsPort", 443), Sub(o) o.UseHttps(cert))
                Next
            End Sub)
        builder.Services.AddSoapCore()
        builder.Services.AddSingleton(Of Store)()
        builder.Services.AddSingleton(Of DumpService)()
        builder.Services.AddSingleton(Of NotificationService)()

        Dim app As WebApplication = builder.Build()
        Dim ab As IApplicationBuilder = app
        ab.Use(New Func(Of HttpContext, Func(Of Task), Task)(AddressOf CheckCredentials))
        ab.UseSoapEndpoint(Of DumpService)("/SCOUT_eTrack_ws/Dump.asmx", New SoapEncoderOptions(), SoapSerializer.XmlSerializer)
        ab.UseSoapEndpoint(Of NotificationService)("/SCOUT_eTrack_ws/notification.asmx", New SoapEncoderOptions(), SoapSerializer.XmlSerializer)
        app.Run()
    End Sub

    ''' <summary>
    ''' The https certificate: a PFX (CertFile, CertPassword) or a PEM pair (CertFile, KeyFile).
    ''' Without CertFile only http is served.
    ''' </summary>
    Private Function LoadCertificate(cfg As IConfigurationSection) As X509Certificate2
        Dim certFile As String = cfg.GetValue("CertFile", "")
        If certFile = "" Then Return Nothing
        Try
            If certFile.EndsWith(".pfx", StringComparison.OrdinalIgnoreCase) Then
                Return X509CertificateLoader.LoadPkcs12FromFile(certFile, cfg.GetValue("CertPassword", ""))
            End If
            Return X509Certificate2.CreateFromPemFile(certFile, cfg.GetValue("KeyFile", ""))
        Catch ex As Exception
            Throw New InvalidOperationException("Can not load the certificate " & certFile & ": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Lets a request through only with the configured basic credentials; otherwise 401 with a
    ''' Basic challenge (the proxies send credentials after it).
    ''' </summary>
    Private Async Function CheckCredentials(ctx As HttpContext, nxt As Func(Of Task)) As Task
        Dim header As String = ctx.Request.Headers.Authorization.ToString()
        If header.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then
            Dim pair As String = ""
            Try
                pair = Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6).Trim()))
            Catch ex As Exception
                pair = ""
            End Try
            If pair = _user & ":" & _password Then
                Await nxt()
                Return
            End If
        End If
        ctx.Response.StatusCode = 401
        ctx.Response.Headers.WWWAuthenticate = "Basic realm=""SCOUT_eTrack_ws"""
    End Function
End Module

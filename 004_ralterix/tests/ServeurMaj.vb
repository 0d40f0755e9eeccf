''' <summary>Starts the update server stand-in (stubs/serveur-maj) on a copy of its sample folder, points http_proxy and https_proxy at it and trusts its certificate.</summary>
Friend NotInheritable Class ServeurMaj
    Implements IDisposable

    Public Const MotDePasse As String = "secret"
    ''' <summary>
    ''' The repository root is taken as five levels above the test output folder, and stubs is
    ''' looked for under it.
    ''' </summary>
    Public Shared ReadOnly Racine As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
    ''' <summary>
    ''' The field initialiser creates this folder before the constructor body runs, so CopyDirectory
    ''' copies the sample into a folder that already exists.
    ''' </summary>
    Public ReadOnly Dossier As String = Temporaire()
    Private ReadOnly processus As Process

    Public Sub New()
        Dim exemple As String = System.IO.Path.Combine(Racine, "stubs", "serveur-maj", "www")
        My.Computer.FileSystem.CopyDirectory(exemple, Dossier)
        Dim port As Integer = PortLibre()
        ' The server is passed this path, and the same path is later given to CURL_CA_BUNDLE.
        Dim certificat As String = System.IO.Path.Combine(Temporaire(), "serveur-maj.pem")
        processus = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" --port {1} --dossier ""{2}"" --pass {3} --certificat ""{4}""", System.IO.Path.Combine(Racine, "stubs", "serveur-maj", "serveur.py"), port, Dossier, MotDePasse, certificat)) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Standard error is read asynchronously so the server never blocks on a full pipe.
        processus.BeginErrorReadLine()
        ' The loop waits at most 100 × 100 ms, about 10 seconds, for the port to accept a
        ' connection. If it never does, the constructor carries on regardless.
        For essai As Integer = 1 To 100
            Try
                Using client As New System.Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As System.Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The proxies point at the server only once it answers.
        Proxy(port)
        Environment.SetEnvironmentVariable("CURL_CA_BUNDLE", certificat)
    End Sub

    ''' <summary>Points the program's server name at this machine, as the start command does.</summary>
    Public Shared Sub Proxy(ByVal port As Integer)
        ' Both variables use an http URL, so https requests reach the server through the same
        ' port.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Environment.SetEnvironmentVariable("https_proxy", "http://127.0.0.1:" & port)
    End Sub

    Public Shared Function PortLibre() As Integer
        Dim ecoute As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        ecoute.Start()
        ' Port 0 lets the system pick a free port, and the listener is stopped so the server can
        ' bind that port.
        PortLibre = CType(ecoute.LocalEndpoint, System.Net.IPEndPoint).Port
        ecoute.Stop()
    End Function

    Public Shared Function Temporaire() As String
        ' Format "N" gives 32 hex digits without dashes, so each call yields a new folder name.
        Temporaire = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ralterix-" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(Temporaire)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The test waits for the process to exit so the server is gone before the next test
        ' starts; the proxy variables are left as they are.
        processus.Kill()
        processus.WaitForExit()
    End Sub
End Class

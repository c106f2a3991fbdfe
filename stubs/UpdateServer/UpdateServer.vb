' Stand-in for https://update.example/: serves update.json, encrypted as ConfigStore.ReadJsonValue(path 0)
' reads it, built from update.txt, and the updater file that its Result names.
Imports System
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports Newtonsoft.Json.Linq

Module UpdateServer
    Const DefaultPort As Integer = 18765
    Const Key1 As String = "REPLACE_WITH_32_CHAR_SECRET_KEY1"
    Const IV1 As String = "IV1_PLACEHOLDER_"
    Dim dataDir As String
    Dim port As Integer = DefaultPort

    Function Main(args As String()) As Integer
        If args.Length > 0 AndAlso Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: UpdateServer.exe [port]")
            Return 2
        End If
        ' The exe sits in bin/<Configuration>/net48 below the folder that holds update.txt.
        dataDir = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", ".."))
        If Not File.Exists(Path.Combine(dataDir, "update.txt")) Then
            Console.Error.WriteLine("update.txt not found in " & dataDir)
            Return 1
        End If
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        AddHandler Console.CancelKeyPress, Sub(s, e)
                                               e.Cancel = True
                                               listener.Stop()
                                           End Sub
        Console.WriteLine("Update server on http://127.0.0.1:" & port & "/ serving " & dataDir)
        Do
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception When Not listener.IsListening
                Exit Do
            End Try
            Serve(ctx)
        Loop
        Console.WriteLine("Stopped.")
        Return 0
    End Function

    Sub Serve(ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim logLine As String = DateTime.Now.ToString("HH:mm:ss") & " " & req.RemoteEndPoint.ToString() & " " & req.HttpMethod & " " & req.RawUrl
        Dim status As Integer = 200
        Dim body As Byte() = Nothing
        Try
            Dim fields As JObject = ReadFields()
            Dim updater As String = New Uri(CStr(fields("Result"))).AbsolutePath
            Select Case req.Url.AbsolutePath
                Case "/update.json"
                    body = Encrypt(fields.ToString())
                Case updater
                    body = File.ReadAllBytes(Path.Combine(dataDir, Path.GetFileName(updater)))
                Case Else
                    status = 404
                    body = Encoding.UTF8.GetBytes("not found")
            End Select
        Catch ex As Exception
            status = 500
            body = Encoding.UTF8.GetBytes(ex.Message)
        End Try
        Try
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "application/octet-stream"
            ctx.Response.ContentLength64 = body.Length
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        Catch ex As Exception
            logLine &= " (" & ex.Message & ")"
        End Try
        Console.WriteLine(logLine & " " & status & " " & body.Length)
    End Sub

    ' Name=Value lines; # starts a comment. The default port in values is replaced by the one in use.
    Function ReadFields() As JObject
        Dim fields As New JObject()
        For Each line As String In File.ReadAllLines(Path.Combine(dataDir, "update.txt"), Encoding.UTF8)
            Dim eq As Integer = line.IndexOf("="c)
            If line.TrimStart().StartsWith("#") OrElse eq < 1 Then Continue For
            fields(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim().Replace("127.0.0.1:" & DefaultPort, "127.0.0.1:" & port)
        Next
        Return fields
    End Function

    ' Same as ConfigStore.EncryptFile: AES-256-CBC, PKCS7, UTF-8 key and IV, UTF-8 text without BOM, raw bytes.
    Function Encrypt(clearText As String) As Byte()
        Using aes As Aes = Aes.Create()
            aes.Key = Encoding.UTF8.GetBytes(Key1)
            aes.IV = Encoding.UTF8.GetBytes(IV1)
            aes.Mode = CipherMode.CBC
            Using mem As New MemoryStream()
                Using crypt As New CryptoStream(mem, aes.CreateEncryptor(), CryptoStreamMode.Write), writer As New StreamWriter(crypt)
                    writer.Write(clearText)
                End Using
                Return mem.ToArray()
            End Using
        End Using
    End Function
End Module

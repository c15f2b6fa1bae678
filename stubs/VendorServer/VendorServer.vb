' Stand-in for the maker's web services (upd_check.php, seri_check.php, license_check.php, license_reset.php,
' report.php). Start: mono VendorServer.exe PORT LATEST_VERSION [DOWNLOAD_URL], then run the program with
' http_proxy=http://127.0.0.1:PORT; it answers by the last part of the requested path.
' A TcpListener is used because Mono's HttpListener refuses proxied requests for other hosts ("Invalid host").
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module VendorServer

    Private latestVersion As String = "2.7.0.5"
    Private downloadUrl As String = "http://www.vendor-site.example/products/customer/download.html"

    Sub Main(ByVal args As String())
        If args.Length > 1 Then latestVersion = args(1)
        If args.Length > 2 Then downloadUrl = args(2)
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("VendorServer 127.0.0.1:" & args(0) & " version=" & latestVersion)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    client.ReceiveTimeout = 5000
                    Answer(client.GetStream())
                Catch ex As Exception
                    Console.WriteLine("error: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub

    ''' <summary>1件のリクエストを読み、パスの最後の部分で応答する</summary>
    Private Sub Answer(ByVal stream As NetworkStream)
        Dim head As New StringBuilder()
        Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return
            head.Append(Chr(b))
        Loop
        Dim lines As String() = head.ToString().Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim target As String = lines(0).Split(" "c)(1)
        Dim length As Integer = 0
        For Each line As String In lines
            If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15).Trim())
            If line.StartsWith("Expect:", StringComparison.OrdinalIgnoreCase) AndAlso line.ToLower().Contains("100-continue") Then
                stream.Write(Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf), 0, 25)
            End If
        Next
        Dim body(length - 1) As Byte
        Dim got As Integer = 0
        While got < length
            Dim n As Integer = stream.Read(body, got, length - got)
            If n <= 0 Then Exit While
            got += n
        End While
        Dim received As String = Encoding.UTF8.GetString(body, 0, got)
        Dim name As String = target.Split("?"c)(0)
        name = name.Substring(name.LastIndexOf("/"c) + 1)
        Console.WriteLine(lines(0))

        Dim status As String = "200 OK"
        Dim reply As String
        Select Case name
            Case "upd_check.php"
                reply = "version=" & latestVersion & vbLf & "download_url=" & downloadUrl
            Case "seri_check.php"
                reply = "serial=" & Guid.NewGuid().ToString("N").Substring(0, 16).ToUpper()
            Case "license_check.php"
                reply = "license=このライセンスキーは登録できません。"
            Case "license_reset.php"
                reply = "license=ライセンスを解除できません。"
            Case "report.php"
                Console.WriteLine(received)
                reply = "ok"
            Case Else
                status = "404 Not Found"
                reply = ""
        End Select
        Dim data As Byte() = Encoding.UTF8.GetBytes(reply)
        Dim header As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf &
            "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
        stream.Write(Encoding.ASCII.GetBytes(header), 0, header.Length)
        stream.Write(data, 0, data.Length)
        stream.Flush()
    End Sub

End Module

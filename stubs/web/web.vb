' Stand-in for the census and USGS web sites: an HTTP proxy on 127.0.0.1 that answers each request
' for http://HOST/PATH from FOLDER/HOST/PATH (a path ending in / from its index.html, empty path
' segments ignored) and 404 for what is missing. Usage: web.exe PORT FOLDER
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Web
    Private root As String

    Sub Main(ByVal args() As String)
        root = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Serving " & root & " as the proxy http://127.0.0.1:" & args(0))
        Do
            ThreadPool.QueueUserWorkItem(AddressOf Answer, listener.AcceptTcpClient())
        Loop
    End Sub

    Private Sub Answer(ByVal state As Object)
        Using client As TcpClient = CType(state, TcpClient)
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                ' The method in the request line is ignored and every header is skipped, so a HEAD
                ' request also gets the whole body, unlike an HTTP server that follows the
                ' standard.
                Dim url As New Uri(reader.ReadLine().Split(" "c)(1))
                Do While reader.ReadLine() <> ""
                Loop
                Dim filePath As String = Path.Combine(root, url.Host)
                For Each segment As String In url.AbsolutePath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    filePath = Path.Combine(filePath, Uri.UnescapeDataString(segment))
                Next
                If url.AbsolutePath.EndsWith("/") Then filePath = Path.Combine(filePath, "index.html")
                Dim status As String = "200 OK", body() As Byte
                If File.Exists(filePath) Then
                    body = File.ReadAllBytes(filePath)
                Else
                    status = "404 Not Found"
                    body = Encoding.ASCII.GetBytes("Not found")
                End If
                Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End Using
    End Sub
End Module

' Stand-in for the memo site and its image host, which cannot be reached from here.
' An HTTP server on 127.0.0.1 that answers requests sent to it as a proxy (the request line holds
' the whole address) with the files of a data folder laid out as host/path; a folder answers with
' its index.html, a missing file with 404. The program reaches it through the http_proxy setting.
' Usage: mono site.exe PORT DATA_FOLDER
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module site
    Private dataFolder As String

    Sub Main(ByVal args As String())
        dataFolder = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() Answer(client))
        Loop
    End Sub

    Private Sub Answer(ByVal client As TcpClient)
        ' A client that hangs up (a cancelled download) ends only its own connection.
        Try
            Using client
                Serve(client.GetStream())
            End Using
        Catch ex As IOException
        End Try
    End Sub

    Private Sub Serve(ByVal stream As NetworkStream)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        If requestLine Is Nothing Then Return
        Do While reader.ReadLine() <> ""
        Loop
        Dim target As New Uri(requestLine.Split(" "c)(1))
        Dim file As String = Path.Combine(dataFolder, target.Host & Uri.UnescapeDataString(target.AbsolutePath))
        If Directory.Exists(file) Then file = Path.Combine(file, "index.html")
        Dim status As String = "200 OK"
        Dim type As String = "application/octet-stream"
        Dim body As Byte()
        If IO.File.Exists(file) Then
            body = IO.File.ReadAllBytes(file)
            If Path.GetExtension(file) = "" OrElse Path.GetExtension(file) = ".html" Then type = "text/html; charset=utf-8"
        Else
            status = "404 Not Found"
            body = Encoding.ASCII.GetBytes("Not Found")
        End If
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub
End Module

' Stand-in for the vendor's update server, which can't be reached here. It listens on 127.0.0.1 at
' the port it is given and answers a GET for /NewBuildInfo.xml with the content of the XML file
' named on its command line, read again for every request. The page reaches it as its proxy, so
' the request line carries the absolute URL. Given a user name and a password, it answers 407
' until the request's Proxy-Authorization carries them.
'
' Usage: mono UpdateServer.exe PORT XMLFILE [USERNAME PASSWORD]

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer

    Sub Main(ByVal args As String())
        Dim credentials As String = Nothing
        If args.Length >= 4 Then credentials = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(args(2) & ":" & args(3)))

        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Answer(client.GetStream(), args(1), credentials)
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream, ByVal xmlFile As String, ByVal credentials As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine() As String = (reader.ReadLine() & "  ").Split(" "c)
        Dim authorization As String = ""
        Dim line As String = reader.ReadLine()
        Do While Not String.IsNullOrEmpty(line)
            If line.StartsWith("Proxy-Authorization:", StringComparison.OrdinalIgnoreCase) Then authorization = line.Substring(20).Trim()
            line = reader.ReadLine()
        Loop

        Dim status As String = "404 Not Found"
        Dim headers As String = ""
        Dim body() As Byte = {}
        If credentials IsNot Nothing AndAlso authorization <> credentials Then
            status = "407 Proxy Authentication Required"
            headers = "Proxy-Authenticate: Basic realm=""updates""" & vbCrLf
        ElseIf requestLine(0) = "GET" AndAlso New Uri(New Uri("http://localhost/"), requestLine(1)).AbsolutePath = "/NewBuildInfo.xml" Then
            status = "200 OK"
            headers = "Content-Type: text/xml" & vbCrLf
            body = File.ReadAllBytes(xmlFile)
        End If

        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & headers & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

End Module

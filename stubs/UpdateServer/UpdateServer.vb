' Stand-in for the update server: serves the files of a folder (www/ beside this file) on
' 127.0.0.1, answering each GET by its path. A request line may carry the whole address, as
' clients send it to a proxy (http_proxy=http://127.0.0.1:PORT), or the path alone.
' Usage: UpdateServer.exe PORT FOLDER
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer
    Sub Main(args As String())
        Dim root As String = Path.GetFullPath(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("Serving " & root & " on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim requestLine As String = reader.ReadLine()
                Do While Not String.IsNullOrEmpty(reader.ReadLine())
                Loop
                Dim target As String = If(requestLine, "").Split(" "c).ElementAtOrDefault(1)
                If target Is Nothing Then Continue Do
                If target.StartsWith("http://") Then target = target.Substring(target.IndexOf("/"c, 7))
                Dim file As String = Path.Combine(root, Uri.UnescapeDataString(target.Split("?"c)(0)).TrimStart("/"c))
                Dim body As Byte() = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Encoding.ASCII.GetBytes("Not found"))
                Dim status As String = If(IO.File.Exists(file), "200 OK", "404 Not Found")
                Console.WriteLine(requestLine & " -> " & status)
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module

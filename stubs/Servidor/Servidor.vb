' Stand-in for the update server, which can't be had: an HTTP server on 127.0.0.1 that serves the files
' of a folder (archivos/ beside it, or the second argument) by the path of the URL asked for, on the port
' of the first argument (8765). The program reaches it through http_proxy, so it answers a proxy's
' request too: the whole URL in the request line, another host's name in Host.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Module Servidor
    Sub Main(args As String())
        Dim Escucha As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 8765))
        Escucha.Start()
        Atender(Escucha, If(args.Length > 1, args(1), AppDomain.CurrentDomain.BaseDirectory() & "archivos"))
    End Sub

    Public Sub Atender(Escucha As TcpListener, Carpeta As String)
        Do
            Using Cliente As TcpClient = Escucha.AcceptTcpClient(), Flujo As NetworkStream = Cliente.GetStream()
                Dim Lector As New StreamReader(Flujo)
                Dim Ruta As String = New Uri(New Uri("http://localhost/"), Lector.ReadLine().Split(" "c)(1)).AbsolutePath
                Do While Lector.ReadLine() <> ""
                Loop
                Dim Archivo As String = Path.Combine(Carpeta, Uri.UnescapeDataString(Ruta).TrimStart("/"c))
                Dim Existe As Boolean = File.Exists(Archivo)
                Dim Cuerpo() As Byte = If(Existe, File.ReadAllBytes(Archivo), New Byte() {})
                Dim Cabecera() As Byte = Text.Encoding.ASCII.GetBytes(If(Existe, "HTTP/1.1 200 OK", "HTTP/1.1 404 Not Found") &
                    vbCrLf & "Content-Length: " & Cuerpo.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Flujo.Write(Cabecera, 0, Cabecera.Length)
                Flujo.Write(Cuerpo, 0, Cuerpo.Length)
            End Using
        Loop
    End Sub
End Module

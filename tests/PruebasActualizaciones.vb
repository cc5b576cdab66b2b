Imports System.Net
Imports ZoneArchiver

Public Class PruebasActualizaciones
    ''' <summary>
    ''' The server maps each URL path to a file under this folder, so files written into Descargas
    ''' are what the update check downloads.
    ''' </summary>
    Shared ReadOnly Carpeta_Servidor As String = Path.Combine(Path.GetTempPath(), "servidor_pruebas")
    Shared ReadOnly Descargas As String = Path.Combine(Carpeta_Servidor, "descargas/Zone_File_Archiver")

    ''' <summary>
    ''' The shared constructor runs once, before the first test of the class, so both tests use one
    ''' listener and one server thread.
    ''' </summary>
    Shared Sub New()
        ' El servidor sustituto atiende en un puerto libre; el programa llega a él por http_proxy.
        Directory.CreateDirectory(Descargas)
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when
        ' http_proxy is set.
        Dim Escucha As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Escucha.Start()
        ' Atender loops forever, so the thread is marked background to keep it from holding the
        ' test process open.
        Call New Threading.Thread(Sub() Servidor.Atender(Escucha, Carpeta_Servidor)) With {.IsBackground = True}.Start()
        ' Servidor reads the whole URL from a proxy's request line and uses only its path, so
        ' whatever host Form1 names is answered from Carpeta_Servidor.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & CType(Escucha.LocalEndpoint, IPEndPoint).Port)
    End Sub

    <Fact>
    Sub Actualizar_Descarga_La_Version_Nueva()
        Escribir_Config("IvFile=No", "Español")
        Dim Bytes() As Byte = {82, 97, 114, 33, 1, 2, 3}
        ' Both lines are 1.2, which the program must count as newer; the other test writes 1.1 and
        ' expects no update.
        File.WriteAllLines(Path.Combine(Descargas, "version_zone_archiver.txt"), {"1.2", "1.2"})
        File.WriteAllBytes(Path.Combine(Descargas, "New_Version.rar"), Bytes)
        Dim Mensajes As New List(Of String)
        Using Ventana As Form1 = Abrir_Form1()
            ' install.bat es un paso de Windows: aquí Process.Start lo rechaza.
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Leer_MsgBox(Mensajes, AddressOf Ventana.Actualizar))
        End Using
        ' Two message boxes are expected before install.bat fails; the first announces the update.
        Assert.Equal(2, Mensajes.Count)
        Assert.StartsWith("Se ha encontrado una nueva actualización", Mensajes(0))
        ' The relative path resolves in the program folder, where Escribir_Config set the current
        ' directory, so the download lands there.
        Assert.Equal(Bytes, File.ReadAllBytes("New_Version.rar"))
        ' The text is matched literally, Windows backslash included.
        Assert.Contains("System\unrar.exe x -y New_Version.rar", File.ReadAllText("System/install.bat"))
    End Sub

    <Fact>
    Sub Actualizar_Sin_Version_Nueva_No_Descarga()
        Escribir_Config("IvFile=No", "Español")
        File.WriteAllLines(Path.Combine(Descargas, "version_zone_archiver.txt"), {"1.1", "1.1"})
        Dim Mensajes As New List(Of String)
        Using Ventana As Form1 = Abrir_Form1()
            Leer_MsgBox(Mensajes, AddressOf Ventana.Actualizar)
        End Using
        ' With 1.1 only one box appears and nothing is downloaded.
        Assert.Equal({"No hay Actualizaciones"}, Mensajes)
        Assert.False(File.Exists("New_Version.rar"))
    End Sub
End Class

Imports ZoneArchiver

Public Class PruebasArchivos
    ''' <summary>
    ''' Bytes(Longitud - 1) gives exactly Longitud elements; a Longitud of 0 gives an empty array.
    ''' </summary>
    Shared Function Bytes_Al_Azar(Longitud As Integer) As Byte()
        Dim Bytes(Longitud - 1) As Byte
        Call New Random().NextBytes(Bytes)
        Return Bytes
    End Function

    ''' <summary>
    ''' The test runs once per config value, so the archive is built and extracted under both IvFile
    ''' settings.
    ''' </summary>
    <Theory, InlineData("IvFile=No"), InlineData("IvFile=Si")>
    Sub Compilar_Y_Extraer_Archivo(IvFile As String)
        Escribir_Config(IvFile, "Español")
        ' Substring(7) drops the seven characters of "IvFile=", so the names are "pruebaNo" and
        ' "pruebaSi".
        Dim Nombre As String = "prueba" & IvFile.Substring(7)
        ' Compilar gets this folder, and the test expects Nombre & ".eix", so the "_descompilado"
        ' suffix must be dropped from the archive name.
        Dim Carpeta As String = Nombre & "_descompilado"
        ' Leftovers from an earlier run are removed so the extracted files can only come from this
        ' run; File.Delete does not fail when the script is absent.
        If Directory.Exists(Carpeta) Then Directory.Delete(Carpeta, True)
        File.Delete(Carpeta & ".xml")
        Dim Contenidos As New Dictionary(Of String, Byte())
        ' The path under d_ checks the rename: the script must record it as d: (checked below),
        ' and the extraction tool turns d: back into d_.
        For Each Ruta As String In {"a.txt", "sub/b.txt", "d_/ymir work/c.bin"}
            Contenidos(Ruta) = Bytes_Al_Azar(700)
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Carpeta, Ruta)))
            File.WriteAllBytes(Path.Combine(Carpeta, Ruta), Contenidos(Ruta))
        Next
        Using Ventana As Form1 = Abrir_Form1()
            For Each Vez As Integer In {1, 2} ' La segunda vez el script de la primera sigue ahí.
                ' The index is deleted on each pass so the existence check proves that this pass
                ' wrote it.
                File.Delete(Nombre & ".eix")
                Ventana.Compilar(Carpeta)
                ' The bar reaches 100 when the tool finishes and then drops to 0; waiting for 0
                ' lets the next pass start from an idle bar.
                Esperar(Function() Ventana.ProgressBar1.Value = 100)
                Esperar(Function() Ventana.ProgressBar1.Value = 0)
                Assert.True(File.Exists(Nombre & ".eix"))
            Next
            Assert.Contains("ArchivedPath='d:/ymir work/c.bin'", File.ReadAllText(Carpeta & ".xml"))
            ' The source folder is deleted so that extraction has to recreate every file, which
            ' the byte comparison below then checks.
            Directory.Delete(Carpeta, True)
            Ventana.Descompilar(Nombre & ".eix")
            Esperar(Function() Ventana.ProgressBar1.Value = 100)
        End Using
        For Each Contenido In Contenidos
            Assert.Equal(Contenido.Value, File.ReadAllBytes(Path.Combine(Carpeta, Contenido.Key)))
        Next
    End Sub

    ''' <summary>
    ''' Old picks the _Old methods; only the newer item_proto path writes item_proto_nuevo, while
    ''' the other three cases write back under the input's own name.
    ''' </summary>
    <Theory>
    <InlineData(False, "item_proto", "item_proto_nuevo")>
    <InlineData(False, "mob_proto", "mob_proto")>
    <InlineData(True, "item_proto", "item_proto")>
    <InlineData(True, "mob_proto", "mob_proto")>
    Sub Extraer_Y_Comprimir_Proto(Old As Boolean, Proto As String, Nuevo As String)
        Escribir_Config("IvFile=No", "Español")
        Dim Bytes() As Byte = Bytes_Al_Azar(900)
        File.WriteAllBytes(Proto, Bytes)
        File.Delete(Proto & ".xml")
        Using Ventana As Form1 = Abrir_Form1()
            ' The output file can exist before the tool has finished writing, so the test also
            ' waits until none of the three tool names is reported running.
            Dim Terminado = Function(Salida As String) File.Exists(Salida) AndAlso Not {"FileArchiver_Proto", "m2_item", "m2_mob"}.Any(AddressOf Ventana.isRunning)
            If Old Then Ventana.Descompilar_Proto_Old(Proto) Else Ventana.Descompilar_Proto(Proto)
            Esperar(Function() Terminado(Proto & ".xml"))
            ' In three of the cases Nuevo is the input proto itself, so it is deleted first;
            ' otherwise its existence would satisfy the wait at once.
            File.Delete(Nuevo)
            If Old Then Ventana.Compilar_Proto_Old(Proto & ".xml") Else Ventana.Compilar_Proto(Proto & ".xml")
            Esperar(Function() Terminado(Nuevo))
        End Using
        ' A correct round trip proto to XML to proto gives back the original 900 bytes.
        Assert.Equal(Bytes, File.ReadAllBytes(Nuevo))
    End Sub

    <Fact>
    Sub Proto_Con_Otro_Nombre_No_Escribe_Nada()
        Escribir_Config("IvFile=No", "Español")
        ' An empty temp.xml is put there first so the final check shows that these calls remove it
        ' even for an unrecognised name.
        File.WriteAllText("System/temp.xml", "")
        Using Ventana As Form1 = Abrir_Form1()
            Ventana.Descompilar_Proto("otro_proto")
            Ventana.Compilar_Proto("otro_proto.xml")
            Ventana.Descompilar_Proto_Old("otro_proto")
            Ventana.Compilar_Proto_Old("otro_proto.xml")
            ' Timer1 drives the progress bar while a tool runs; if it is still off, no tool was
            ' started.
            Assert.False(Ventana.Timer1.Enabled)
        End Using
        Assert.False(File.Exists("System/temp.xml"))
    End Sub

    <Fact>
    Sub Borrar_Logs_Quita_Solo_Xml_Y_Filearchiver()
        Escribir_Config("IvFile=No", "Español")
        ' Only the .xml and .filearchiver files should go; otro.txt and System/config.txt must
        ' survive.
        For Each Nombre As String In {"log.xml", "log.filearchiver", "otro.txt"}
            File.WriteAllText(Nombre, "")
        Next
        Using Ventana As Form1 = Abrir_Form1()
            ' PerformClick runs the menu handler synchronously, so the files can be checked as
            ' soon as the form is closed.
            Ventana.BorrarXMLToolStripMenuItem.PerformClick()
        End Using
        Assert.False(File.Exists("log.xml"))
        Assert.False(File.Exists("log.filearchiver"))
        Assert.True(File.Exists("otro.txt"))
        Assert.True(File.Exists("System/config.txt"))
    End Sub

    <Fact>
    Sub Barra_Avanza_Mientras_Corre_La_Herramienta_Y_Llega_Al_Cien_Al_Terminar()
        Escribir_Config("IvFile=No", "Español")
        ' La herramienta espera leyendo una tubería vacía hasta que la prueba la termina.
        File.Delete("System/espera.xml")
        ' With no writer ever opening the pipe, the tool's XML load blocks, which keeps its
        ' process running for as long as the test needs.
        Process.Start("mkfifo", "System/espera.xml").WaitForExit()
        ' UseShellExecute False starts the tool directly, so Herramienta is the process that Kill
        ' ends.
        Dim Herramienta As Process = Process.Start(New ProcessStartInfo("System/FileArchiver_EterPack.exe", "System/espera.xml") With {.UseShellExecute = False})
        Try
            Using Ventana As Form1 = Abrir_Form1()
                ' The timer is enabled by hand, with no Compilar call, so the bar reacts only to
                ' the already running tool.
                Ventana.Timer1.Enabled = True
                Esperar(Function() Ventana.ProgressBar1.Value = 20)
                ' Once the tool is gone, the next tick should set the bar to 100 and the label to
                ' "100%".
                Herramienta.Kill()
                Esperar(Function() Ventana.ProgressBar1.Value = 100)
                Assert.Equal("100%", Ventana.Label2.Text)
                Esperar(Function() Ventana.ProgressBar1.Value = 0)
            End Using
        Finally
            ' If an assertion fails first, the tool would stay blocked on the pipe, so it is
            ' killed here.
            If Not Herramienta.HasExited Then Herramienta.Kill()
        End Try
    End Sub
End Class

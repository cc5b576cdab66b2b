Imports System.IO
Imports System.Net
Imports Microsoft.VisualBasic.ControlChars
''' <summary>
''' Builds small XML script files, starts command-line tools from the System folder with Shell, and
''' then polls with Timer1 until those processes exit so it can move the progress bar. Config lines,
''' the working directory and App_Path() are all assumed to be the same application folder.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Actualizar compares this with the first line of the remote version file as an exact string,
    ''' so any difference triggers a download, even a lower remote number.
    ''' </summary>
    Dim Version_Tool As String = "1.1"
    Dim urldescargarversionnueva As String = "http://www.updates.example/descargas/Zone_File_Archiver/New_Version.rar"
    ''' <summary>
    ''' Only the first line of this remote text file decides whether an update exists.
    ''' </summary>
    Dim urlcheckversion As String = "http://www.updates.example/descargas/Zone_File_Archiver/version_zone_archiver.txt"
    ''' <summary>
    ''' Set in Form1_Load and again in Compilar. CrearXml uses it to pick a branch and also writes
    ''' it verbatim into every File element's Type attribute, for example Type='3'.
    ''' </summary>
    Dim TipoArchivo As String
    Dim Lenguaje As String
    ''' <summary>
    ''' A simulated progress percentage: Timer1 raises it by 10 per tick up to a cap of 80, and
    ''' Timer2 resets it to 0.
    ''' </summary>
    Dim porciento As Integer
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        If My.Computer.FileSystem.FileExists("New_Version.rar") Then
            My.Computer.FileSystem.DeleteFile("New_Version.rar")
        End If
        'Comprobando IvFile
        Dim LineasArchivo() As String = System.IO.File.ReadAllLines(App_Path() & "System/config.txt")
        ' Exact match only, so "IvFile=No" or any other text falls through to the LZO value.
        If LineasArchivo(0) = "IvFile=Si" Then
            TipoArchivo = "3"
        Else
            TipoArchivo = "LZO"
        End If
        ' Any text other than exactly "Español" selects English.
        If LineasArchivo(1) = "Español" Then
            Lenguaje = "Esp"
        Else
            Lenguaje = "Eng"
        End If
        ' Cargar_Lenguaje only sets texts for English, so in Spanish the designer texts stay as
        ' they are.
        Cargar_Lenguaje()
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            ' The width stays at 427; the taller 300-pixel height shows the extra area below the
            ' 228-pixel layout.
            Me.Size = New System.Drawing.Size(427, 300)
        Else
            Me.Size = New System.Drawing.Size(427, 228)
        End If
    End Sub
    ''' <summary>
    ''' a is a folder name such as "root_descompilado" located directly under App_Path(). Every file
    ''' under it, recursively, becomes one File element in a.xml, written to the working directory.
    ''' The two branches differ only in IvPath and Type, and any other TipoArchivo value writes
    ''' nothing.
    ''' </summary>
    Sub CrearXml(a As Object)
        'CrearXML
        If TipoArchivo = "XTEA | LZO" Then


            ' Append is False only on this first write, which replaces any earlier a.xml; every
            ' later write appends. ArchivePath drops the suffix, so "root_descompilado" becomes
            ' "root".
            My.Computer.FileSystem.WriteAllText(a + ".xml", "<ScriptFile Version='3'>" + ControlChars.NewLine + vbTab + "<CreateEterPack ArchivePath='" + a.replace("_descompilado", "") + "'>", False)
            For Each archivo As String In My.Computer.FileSystem.GetFiles(App_Path() + a, FileIO.SearchOption.SearchAllSubDirectories)
                Dim archivo2X, archivo2N As String
                ' Traced example: "C:\tool\root_descompilado\d_\ymir\a.txt" becomes
                ' "root_descompilado\d_\ymir\a.txt", then "d_\ymir\a.txt", then "d_/ymir/a.txt".
                ' If the folder name also appears deeper in the path, LastIndexOf picks that later
                ' occurrence.
                archivo2X = archivo.Substring(archivo.LastIndexOf(a))
                archivo2N = archivo2X.Replace(a + Path.DirectorySeparatorChar, "")
                archivo2N = archivo2N.Replace("\", "/")
                ' Replace turns every "d_/" in the relative path into "d:/", so the example is
                ' archived as "d:/ymir/a.txt". The CDATA keeps the source path as a//relative.
                My.Computer.FileSystem.WriteAllText(a + ".xml", NewLine + vbTab + vbTab + "<File ArchivedPath='" + archivo2N.Replace("d_/", "d:/") + "' Type='" + TipoArchivo + "'>" + "<![CDATA[" + a + "//" + archivo2N + "]]>" + "</File>", True)

            Next
            ' Closing tags are appended last, so the document is only complete once the loop has
            ' finished.
            My.Computer.FileSystem.WriteAllText(a + ".xml", NewLine + vbTab + "</CreateEterPack>" + NewLine + "</ScriptFile>", True)

        ElseIf TipoArchivo = "3" Then
            ' The iv folder is created under App_Path(), and IvPath points to iv/<archive name>
            ' relative to the tool.
            System.IO.Directory.CreateDirectory(App_Path() + "iv")
            My.Computer.FileSystem.WriteAllText(a + ".xml", "<ScriptFile Version='3'>" + NewLine + vbTab + "<CreateEterPack ArchivePath='" + a.replace("_descompilado", "") + "' IvPath='iv/" + a.replace("_descompilado", "") + "'>", False)

            For Each archivo2 As String In My.Computer.FileSystem.GetFiles(App_Path() + a, FileIO.SearchOption.SearchAllSubDirectories)
                Dim archivo2bX, archivo2bN As String
                archivo2bX = archivo2.Substring(archivo2.LastIndexOf(a))
                archivo2bN = archivo2bX.Replace(a + Path.DirectorySeparatorChar, "")
                archivo2bN = archivo2bN.Replace("\", "/")
                My.Computer.FileSystem.WriteAllText(a + ".xml", NewLine + vbTab + vbTab + "<File ArchivedPath='" + archivo2bN.Replace("d_/", "d:/") + "' Type='" + TipoArchivo + "'>" + "<![CDATA[" + a + "//" + archivo2bN + "]]>" + "</File>", True)

            Next
            My.Computer.FileSystem.WriteAllText(a + ".xml", NewLine + vbTab + "</CreateEterPack>" + NewLine + "</ScriptFile>", True)
        Else

        End If
    End Sub
    ''' <summary>
    ''' config.txt is read again on each call, so a change saved from the options form applies
    ''' without a restart. The order matters: set TipoArchivo, write the XML, then launch the
    ''' archiver on it, so "root_descompilado" is passed as "root_descompilado.xml".
    ''' </summary>
    Sub Compilar(a As Object)
        'Compilando
        Dim LineasArchivo() As String = System.IO.File.ReadAllLines(App_Path() & "System/config.txt")
        If LineasArchivo(0) = "IvFile=Si" Then
            TipoArchivo = "3"
            CrearXml(a)
            ' Shell returns as soon as the process starts. Its relative path resolves against the
            ' current directory, while CrearXml enumerates under App_Path(), so both must be the
            ' same folder.
            Shell("System/FileArchiver_EterPack.exe """ + a.replace("_descompilado", "_descompilado.xml") + """", vbMinimizedFocus)
        Else
            TipoArchivo = "XTEA | LZO"
            CrearXml(a)
            Shell("System/FileArchiver_EterPack.exe """ + a.replace("_descompilado", "_descompilado.xml") + """", vbMinimizedFocus)
        End If
        ' Completion is detected by polling, not by waiting on the launched process.
        Timer1.Enabled = True
    End Sub
    Sub Descompilar(a As Object)
        ' Creating and closing the file truncates temp.xml, so the appending write below starts
        ' from an empty file.
        Dim New_File As FileStream = File.Create("System/temp.xml")
        New_File.Close()
        Dim LineasArchivo() As String = System.IO.File.ReadAllLines(App_Path() & "System/config.txt")
        If LineasArchivo(0) = "IvFile=Si" Then
            'Extracción con Checksum
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<ScriptFile>" + NewLine + "<ExtractEterPack ArchivePath='" + a.replace(".eix", "") + "'" + " ivPath='iv/" + a.Replace(".eix", ".iv") + "' OutputPath='" + a.replace(".eix", "") + "_descompilado/' />" + NewLine + "</ScriptFile>", True)
        ElseIf LineasArchivo(0) = "IvFile=No" Then
            'Extracción sin Checksum
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<ScriptFile>" + NewLine + "<ExtractEterPack ArchivePath='" + a.replace(".eix", "") + "'" + " OutputPath='" + a.replace(".eix", "") + "_descompilado/' />" + NewLine + "</ScriptFile>", True)
        End If
        Shell("System/FileArchiver_EterPack.exe System/temp.xml", vbMinimizedFocus)
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Only the exact names "item_proto" and "mob_proto" do anything. A name such as
    ''' "old_item_proto" passes the dialog filter but reaches the empty branch, so Timer1 is not
    ''' started. temp.xml is deleted first because the writes below append.
    ''' </summary>
    Sub Descompilar_Proto(a As Object)
        If IO.File.Exists(App_Path() & "System/temp.xml") Then
            My.Computer.FileSystem.DeleteFile(App_Path() & "System/temp.xml")
        End If
        If a = "item_proto" Then 'Decompila item_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<ScriptFile>" + NewLine + vbTab + "<ReadItemProto ItemProtoPath='" + a + "'" + " OutputPath='" + a.replace("item_proto", "item_proto.xml") + "' />" + NewLine + "</ScriptFile>", True)
            Shell("System/FileArchiver_Proto System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        ElseIf a = "mob_proto" Then 'Descomipla mob_proto
            ' The mob tool script uses a different element name and path/output attributes than
            ' the item script.
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<ScriptFile>" + NewLine + vbTab + "<mob_proto_extract path='" + a + "'" + " output='" + a.replace("mob_proto", "mob_proto.xml") + "' />" + NewLine + "</ScriptFile>", True)
            Shell("System/FileArchiver_Proto System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        Else
            'NOTHING
        End If
    End Sub
    ''' <summary>
    ''' This reverses Descompilar_Proto. The item result goes to "item_proto_nuevo", so the source
    ''' proto keeps its name, while the mob result is written as "mob_proto".
    ''' </summary>
    Sub Compilar_Proto(a As Object)
        If IO.File.Exists(App_Path() & "System/temp.xml") Then
            My.Computer.FileSystem.DeleteFile(App_Path() & "System/temp.xml")
        End If
        If a = "item_proto.xml" Then 'Recompila item_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<ScriptFile>" + NewLine + vbTab + "<WriteItemProto ItemProtoPath='" + a.replace("item_proto.xml", "item_proto_nuevo") + "' InputPath='" + a + "' />" + NewLine + "</ScriptFile>", True)
            Shell("System/FileArchiver_Proto System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        ElseIf a = "mob_proto.xml" Then 'recompila mob_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<ScriptFile>" + NewLine + vbTab + "<mob_proto_create path='" + a + "'" + " output='" + a.replace("mob_proto.xml", "mob_proto") + "' />" + NewLine + "</ScriptFile>", True)
            Shell("System/FileArchiver_Proto System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        Else
            'NOTHING
        End If
    End Sub
    ''' <summary>
    ''' The same flow as Descompilar_Proto, but in the Buildfile version 1.1 format, with a separate
    ''' executable for each proto type.
    ''' </summary>
    Sub Descompilar_Proto_Old(a As Object)
        If IO.File.Exists(App_Path() & "System/temp.xml") Then
            My.Computer.FileSystem.DeleteFile(App_Path() & "System/temp.xml")
        End If
        If a = "item_proto" Then 'Decompila item_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<Buildfile version='1.1'>" + ControlChars.NewLine + vbTab + "<Action type='item_proto_extract' path='" + a + "' output='" + a.replace("item_proto", "item_proto.xml") + "' />" + NewLine + "</Buildfile>", True)
            Shell("System/m2_item System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        ElseIf a = "mob_proto" Then 'Descomipla mob_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<Buildfile version='1.1'>" + ControlChars.NewLine + vbTab + "<Action type='mob_proto_extract' path='" + a + "'" + " output='" + a.replace("mob_proto", "mob_proto.xml") + "' />" + NewLine + "</Buildfile>", True)
            Shell("System/m2_mob System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        Else
            'NOTHING
        End If
    End Sub
    ''' <summary>
    ''' The inverse of Descompilar_Proto_Old: an Action of type *_create turns the XML back into the
    ''' binary file name without ".xml".
    ''' </summary>
    Sub Compilar_Proto_Old(a As Object)
        If IO.File.Exists(App_Path() & "System/temp.xml") Then
            My.Computer.FileSystem.DeleteFile(App_Path() & "System/temp.xml")
        End If
        If a = "item_proto.xml" Then 'Recompila item_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<Buildfile version='1.1'>" + ControlChars.NewLine + vbTab + "<Action type='item_proto_create' path='" + a + "' output='" + a.replace("item_proto.xml", "item_proto") + "' />" + NewLine + "</Buildfile>", True)
            Shell("System/m2_item System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True

        ElseIf a = "mob_proto.xml" Then 'recompila mob_proto
            My.Computer.FileSystem.WriteAllText("System/temp.xml", "<Buildfile version='1.1'>" + ControlChars.NewLine + vbTab + "<Action type='mob_proto_create' path='" + a + "' output='" + a.replace("mob_proto.xml", "mob_proto") + "' />" + NewLine + "</Buildfile>", True)
            Shell("System/m2_mob System/temp.xml", vbMinimizedFocus)
            Timer1.Enabled = True
        Else
            'NOTHING
        End If

    End Sub

    Private Sub SalirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub OpcionesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OpcionesToolStripMenuItem1.Click
        Form2.Show()
    End Sub

    Private Sub BuscarActualizacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click
        Actualizar()
    End Sub

    Private Sub ChangelogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangelogToolStripMenuItem.Click
        Form3.Show()
    End Sub

    ''' <summary>
    ''' Only the file name is kept: "C:\x\root.eix" becomes "\root.eix", and the Replace then gives
    ''' "root.eix". The archiver receives a bare name, so the file must sit in the working
    ''' directory.
    ''' </summary>
    Private Sub ExtraerArchivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExtraerArchivoToolStripMenuItem.Click
        Dim ofdEix As New OpenFileDialog
        ofdEix.InitialDirectory() = App_Path()
        ofdEix.Filter = "Eix Files|*.eix"
        ofdEix.Title = "Selecciona un Eix"

        'abrir el dialogo
        If ofdEix.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NOMBRE, NOMBRE2 As String
            NOMBRE = ofdEix.FileName.Substring(ofdEix.FileName.LastIndexOf(Path.DirectorySeparatorChar))
            NOMBRE2 = NOMBRE.Replace(Path.DirectorySeparatorChar, "")
            Descompilar(NOMBRE2)
        End If
    End Sub

    ''' <summary>
    ''' The last path segment is taken: "C:\tool\root_descompilado" gives "root_descompilado".
    ''' CrearXml then looks for that name under App_Path(), so the folder must be directly inside
    ''' the application folder.
    ''' </summary>
    Private Sub ComprimirArchivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprimirArchivoToolStripMenuItem.Click
        Dim fb As New FolderBrowserDialog
        fb.RootFolder = Environment.SpecialFolder.Desktop
        fb.SelectedPath() = App_Path()
        fb.Description() = "Select Application Configeration Files Path"

        If fb.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NOMBRE, NOMBRE2 As String
            NOMBRE = fb.SelectedPath.Substring(fb.SelectedPath.LastIndexOf(Path.DirectorySeparatorChar))
            NOMBRE2 = NOMBRE.Replace(Path.DirectorySeparatorChar, "")
            Compilar(NOMBRE2)
        End If
    End Sub

    Private Sub ExtraerProtoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExtraerProtoToolStripMenuItem.Click
        Dim ofdProto As New OpenFileDialog
        ofdProto.InitialDirectory() = App_Path()
        ' A name matches when it ends with item_proto or mob_proto, which is looser than the exact
        ' comparison in Descompilar_Proto.
        ofdProto.Filter = "Item_Proto|*item_proto|Mob_Proto|*mob_proto"
        ofdProto.Title = "Selecciona un Proto"

        If ofdProto.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NOMBRE, NOMBRE2 As String
            NOMBRE = ofdProto.FileName.Substring(ofdProto.FileName.LastIndexOf(Path.DirectorySeparatorChar))
            NOMBRE2 = NOMBRE.Replace(Path.DirectorySeparatorChar, "")
            Descompilar_Proto(NOMBRE2)
        End If
    End Sub

    Private Sub ComprimirProtoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprimirProtoToolStripMenuItem.Click
        Dim ofdProto_Nuevo As New OpenFileDialog
        ofdProto_Nuevo.InitialDirectory() = App_Path()
        ofdProto_Nuevo.Filter = "Item_Proto|*item_proto.xml|Mob_Proto|*mob_proto.xml"
        ofdProto_Nuevo.Title = "Selecciona un Proto"

        If ofdProto_Nuevo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NOMBRE, NOMBRE2 As String
            NOMBRE = ofdProto_Nuevo.FileName.Substring(ofdProto_Nuevo.FileName.LastIndexOf(Path.DirectorySeparatorChar))
            NOMBRE2 = NOMBRE.Replace(Path.DirectorySeparatorChar, "")
            Compilar_Proto(NOMBRE2)
        End If
    End Sub

    Private Sub ExtraerProtoOldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExtraerProtoOldToolStripMenuItem.Click
        Dim ofdProto As New OpenFileDialog
        ofdProto.InitialDirectory() = App_Path()
        ofdProto.Filter = "Item_Proto|*item_proto|Mob_Proto|*mob_proto"
        ofdProto.Title = "Selecciona un Proto"

        If ofdProto.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NOMBRE, NOMBRE2 As String
            NOMBRE = ofdProto.FileName.Substring(ofdProto.FileName.LastIndexOf(Path.DirectorySeparatorChar))
            NOMBRE2 = NOMBRE.Replace(Path.DirectorySeparatorChar, "")
            Descompilar_Proto_Old(NOMBRE2)
        End If
    End Sub

    Private Sub ComprimirProtoOldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprimirProtoOldToolStripMenuItem.Click
        Dim ofdProto_Nuevo As New OpenFileDialog
        ofdProto_Nuevo.InitialDirectory() = App_Path()
        ofdProto_Nuevo.Filter = "Item_Proto|*item_proto.xml|Mob_Proto|*mob_proto.xml"
        ofdProto_Nuevo.Title = "Selecciona un Proto"

        If ofdProto_Nuevo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim NOMBRE, NOMBRE2 As String
            NOMBRE = ofdProto_Nuevo.FileName.Substring(ofdProto_Nuevo.FileName.LastIndexOf(Path.DirectorySeparatorChar))
            NOMBRE2 = NOMBRE.Replace(Path.DirectorySeparatorChar, "")
            Compilar_Proto_Old(NOMBRE2)
        End If
    End Sub

    ''' <summary>
    ''' Queries WMI Win32_Process for an exact image name and returns True when the result count is
    ''' nonzero. The name is concatenated straight into the WQL string.
    ''' </summary>
    Function isRunning(Process As String) As Boolean
        Dim objList As Object
        Dim objWMIService As Object = GetObject("winmgmts:")
        objList = objWMIService.ExecQuery("Select * from Win32_Process where name='" & Process & "'")
        If objList.Count Then Return True Else Return False
    End Function

    ''' <summary>
    ''' BaseDirectory ends with a separator, which is why callers append "System/config.txt" with no
    ''' leading slash.
    ''' </summary>
    Function App_Path() As String
        ' Retorna Root App
        Return AppDomain.CurrentDomain.BaseDirectory()
    End Function

    ''' <summary>
    ''' Only the top level of the application folder is cleared. That includes every generated
    ''' script and any unpacked proto .xml stored there.
    ''' </summary>
    Private Sub BorrarXMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarXMLToolStripMenuItem.Click
        For Each file As String In Directory.GetFiles(App_Path, "*.xml")
            IO.File.Delete(file)
        Next
        For Each file As String In Directory.GetFiles(App_Path, "*.filearchiver")
            IO.File.Delete(file)
        Next
    End Sub

    ''' <summary>
    ''' Runs synchronously on the UI thread in this order: check the network, delete the old
    ''' archive, read the version, write install.bat, download, start the batch file, then close so
    ''' the executable can be replaced.
    ''' </summary>
    Sub Actualizar()
        If Not My.Computer.Network.IsAvailable Then
            MsgBox("No hay conexión a internet.")
        Else

            If My.Computer.FileSystem.FileExists("New_Version.rar") Then
                My.Computer.FileSystem.DeleteFile("New_Version.rar")
            End If

            'Pre Requisitos
            Dim myWebRequest As HttpWebRequest = CType(WebRequest.Create(urlcheckversion), HttpWebRequest)
            Dim myWebResponse As HttpWebResponse = CType(myWebRequest.GetResponse(), HttpWebResponse)
            Dim streamData As New StreamReader(myWebResponse.GetResponseStream())
            Dim version As String = streamData.ReadLine()
            Dim altversion As String = streamData.ReadLine()
            streamData.Close()

            If version = Version_Tool Then
                MsgBox("No hay Actualizaciones")
            Else

                ' WriteAllText below appends, so the old install.bat must be removed or its lines
                ' would be kept.
                If IO.File.Exists(App_Path() & "System/install.bat") Then
                    My.Computer.FileSystem.DeleteFile(App_Path() & "System/install.bat")
                End If
                ' The batch file extracts with overwrite (-y), deletes the archive and restarts
                ' ZoneArchiver.exe, all relative to its working directory.
                My.Computer.FileSystem.WriteAllText("System/install.bat", "@echo off" & Constants.vbNewLine & "System\unrar.exe x -y New_Version.rar" & Constants.vbNewLine & "del New_Version.rar" & Constants.vbNewLine & "start ZoneArchiver.exe", True)

                'No vale la pena hacer funciones para esto

                MsgBox("Se ha encontrado una nueva actualización del file archiver. Será descargada automáticamente")

                ' Blocks until the download finishes; it uses the working directory, as in the
                ' deletion above.
                DownloadFile(urldescargarversionnueva, "New_Version.rar")

                MsgBox("Actualización descargada. La aplicación se reiniciará.", MsgBoxStyle.Information)

                Process.Start(App_Path() & "System/install.bat")
                ' The form is closed right after the batch file starts, so the extraction can
                ' replace the program's files.
                Me.Close()


            End If

        End If
    End Sub

    Sub DownloadFile(URL As String, DestinationPath As String)

        ' Arguments in order: no credentials, a progress dialog shown, an 8000 ms connection
        ' timeout, and overwrite of an existing file.
        My.Computer.Network.DownloadFile(URL, DestinationPath, Nothing, Nothing, True, 8000, True)

    End Sub

    ''' <summary>
    ''' Runs once and then disables itself, so its interval sets how long 100% stays visible before
    ''' the display resets.
    ''' </summary>
    Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        porciento = 0
        ProgressBar1.Value = 0
        Label2.Text = "0%"
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick makes four WMI queries. If any of the four tools is running, for any reason, the
    ''' simulated progress keeps advancing: 10, 20, … 70, 80, and then it holds at 80. Once none is
    ''' running, it shows 100% and hands off to Timer2.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If isRunning("FileArchiver_EterPack.exe") = False And isRunning("FileArchiver_Proto.exe") = False And isRunning("m2_item.exe") = False And isRunning("m2_mob.exe") = False Then
            Timer1.Enabled = False
            If porciento >= 80 Then
                Label2.Text = "100%"
                ProgressBar1.Value = 100
                Timer2.Enabled = True
            Else
                Label2.Text = "100%"
                ProgressBar1.Value = 100
                Timer2.Enabled = True
            End If
        Else

            ' At the cap, the bar already shows 80 from the tick that reached it, so only the
            ' label is set.
            If porciento >= 80 Then
                porciento = 80
                Label2.Text = "80%"
            Else
                porciento += 10
                ' Str puts a leading space before positive numbers, so the label reads " 10%".
                Label2.Text = Str(porciento) + "%"
                ProgressBar1.Value = porciento
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only English is handled; any other Lenguaje value keeps the designer texts.
    ''' </summary>
    Sub Cargar_Lenguaje()
        If Lenguaje = "Eng" Then

            GroupBox1.Text = "Progress"
            CheckBox1.Text = "Show Publicity"

            ArchivoToolStripMenuItem.Text = "Archive"
            OpcionesToolStripMenuItem.Text = "Options"

            ExtraerArchivoToolStripMenuItem.Text = "Unpack Archive"
            ComprimirArchivoToolStripMenuItem.Text = "Pack Archive"
            ' The embedded spaces line up the "40k" and "Old" suffixes across the menu entries.
            ExtraerProtoToolStripMenuItem.Text = "Unpack Proto            40k"
            ComprimirProtoToolStripMenuItem.Text = "Pack Proto                 40k"
            ExtraerProtoOldToolStripMenuItem.Text = "Unpack Proto            Old"
            ComprimirProtoOldToolStripMenuItem.Text = "Pack Proto                 Old"
            SalirToolStripMenuItem1.Text = "Exit"
        End If
    End Sub
End Class

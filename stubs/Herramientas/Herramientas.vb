' Stand-in for the outside archive and proto tools that can't be had here: the build puts it into
' the program's System/ folder as FileArchiver_EterPack.exe, FileArchiver_Proto, m2_item and m2_mob.
' It reads the XML script it is given and does what each element asks, in a plain format of its own:
' an archive is NAME.eix (one line per file: path, start, length) and NAME.epk (the files' bytes);
' a proto becomes an XML file that holds its bytes in base64. No compression, encryption or real layout.
Imports System.IO

Module Herramientas
    Function Main(args As String()) As Integer
        Try
            For Each Elemento As XElement In XDocument.Load(args(0)).Root.Elements()
                Select Case If(Elemento.@type, Elemento.Name.LocalName)
                    Case "CreateEterPack" : Empaquetar(Elemento)
                    Case "ExtractEterPack" : Desempaquetar(Elemento)
                    Case "ReadItemProto" : ProtoAXml(Elemento.@ItemProtoPath, Elemento.@OutputPath)
                    Case "WriteItemProto" : XmlAProto(Elemento.@InputPath, Elemento.@ItemProtoPath)
                    Case "mob_proto_extract", "item_proto_extract" : ProtoAXml(Elemento.@path, Elemento.@output)
                    Case "mob_proto_create", "item_proto_create" : XmlAProto(Elemento.@path, Elemento.@output)
                    Case Else : Throw New InvalidDataException("Elemento desconocido: " & Elemento.ToString())
                End Select
            Next
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    Sub Empaquetar(Elemento As XElement)
        Using Datos As FileStream = File.Create(Elemento.@ArchivePath & ".epk"), Indice As New StreamWriter(Elemento.@ArchivePath & ".eix")
            For Each Archivo As XElement In Elemento.Elements("File")
                Dim Bytes() As Byte = File.ReadAllBytes(Archivo.Value)
                Indice.WriteLine(Archivo.@ArchivedPath & vbTab & Datos.Position & vbTab & Bytes.Length)
                Datos.Write(Bytes, 0, Bytes.Length)
            Next
        End Using
    End Sub

    Sub Desempaquetar(Elemento As XElement)
        Dim Indice() As String = File.ReadAllLines(Elemento.@ArchivePath & ".eix")
        Using Datos As FileStream = File.OpenRead(Elemento.@ArchivePath & ".epk")
            For Each Linea As String In Indice
                Dim Campos() As String = Linea.Split(vbTab)
                Dim Destino As String = Path.Combine(Elemento.@OutputPath, Campos(0).Replace("d:", "d_"))
                Dim Bytes(CInt(Campos(2)) - 1) As Byte
                Datos.Position = CLng(Campos(1))
                Datos.Read(Bytes, 0, Bytes.Length)
                Directory.CreateDirectory(Path.GetDirectoryName(Destino))
                File.WriteAllBytes(Destino, Bytes)
            Next
        End Using
    End Sub

    Sub ProtoAXml(Proto As String, Xml As String)
        Call New XElement("Proto", Convert.ToBase64String(File.ReadAllBytes(Proto))).Save(Xml)
    End Sub

    Sub XmlAProto(Xml As String, Proto As String)
        File.WriteAllBytes(Proto, Convert.FromBase64String(XElement.Load(Xml).Value))
    End Sub
End Module

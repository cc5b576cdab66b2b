Imports ZoneArchiver

Module Ayuda
    ' Form1 usa rutas relativas a la carpeta actual y a App_Path(): las pruebas corren en la carpeta del programa.
    Sub Escribir_Config(IvFile As String, Lenguaje As String)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory()
        File.WriteAllLines("System/config.txt", {IvFile, Lenguaje})
    End Sub

    Function Abrir_Form1() As Form1
        Dim Ventana As New Form1
        Ventana.Show()
        Return Ventana
    End Function

    Sub Esperar(Condicion As Func(Of Boolean))
        Dim Limite As Date = Now.AddSeconds(30)
        Do Until Condicion()
            Assert.True(Now < Limite, "Tiempo agotado")
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' Cierra cada MsgBox que se abre mientras corre Accion y guarda su texto.
    Sub Leer_MsgBox(Mensajes As List(Of String), Accion As Action)
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.GetType().Name = "MessageBoxForm" Then
                                               Mensajes.Add(Ventana.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Ventana))
                                               Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Accion()
        End Using
    End Sub
End Module

Imports ZoneArchiver

Public Class PruebasVentanas
    <Fact>
    Sub Form1_Abre_En_El_Lenguaje_De_Config()
        Escribir_Config("IvFile=No", "Español")
        Using Ventana As Form1 = Abrir_Form1()
            Assert.Equal("Archivo", Ventana.ArchivoToolStripMenuItem.Text)
        End Using
        Escribir_Config("IvFile=No", "English")
        Using Ventana As Form1 = Abrir_Form1()
            Assert.Equal("Archive", Ventana.ArchivoToolStripMenuItem.Text)
            Assert.Equal("Exit", Ventana.SalirToolStripMenuItem1.Text)
        End Using
    End Sub

    <Fact>
    Sub Opciones_Guarda_Ambos_Ajustes_Y_Form1_Los_Lee()
        Escribir_Config("IvFile=No", "Español")
        ' On load Form2 strips the "IvFile=" prefix, so ComboBox1 shows just "No".
        Using Opciones As New Form2
            Opciones.Show()
            Assert.Equal("No", Opciones.ComboBox1.Text)
            Assert.Equal("Español", Opciones.ComboBox2.Text)
            Opciones.ComboBox1.SelectedItem = "Si"
            Opciones.ComboBox2.SelectedItem = "English"
            ' Button1 saves the choices with the prefix restored, as the assertion on config.txt
            ' below checks, and closes the form.
            Opciones.Button1.PerformClick()
        End Using
        Assert.Equal({"IvFile=Si", "English"}, File.ReadAllLines("System/config.txt"))
        ' A new Form1 reads the saved file and so opens in English.
        Using Ventana As Form1 = Abrir_Form1()
            Assert.Equal("Archive", Ventana.ArchivoToolStripMenuItem.Text)
        End Using
    End Sub

    <Fact>
    Sub Changelog_Muestra_Los_Cambios_De_La_Version()
        ' The changelog text must begin with the version 1.1 notes and must not be editable.
        Using Changelog As New Form3
            Changelog.Show()
            Assert.StartsWith("Versión 1.1", Changelog.TextBox1.Text)
            Assert.True(Changelog.TextBox1.ReadOnly)
        End Using
    End Sub
End Class

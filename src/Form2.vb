''' <summary>
''' Loads the two lines of System/config.txt beside the program, the first with its "IvFile=" prefix
''' removed, into ComboBox1 and ComboBox2; Button1 writes both back, prefix restored, and closes.
''' </summary>
Public Class Form2
    Dim Config As String = AppDomain.CurrentDomain.BaseDirectory() & "System/config.txt"
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim LineasArchivo() As String = System.IO.File.ReadAllLines(Config)
        ComboBox1.SelectedItem = LineasArchivo(0).Replace("IvFile=", "")
        ComboBox2.SelectedItem = LineasArchivo(1)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        System.IO.File.WriteAllLines(Config, {"IvFile=" & ComboBox1.Text, ComboBox2.Text})
        Me.Close()
    End Sub
End Class

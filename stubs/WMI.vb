' Stand-in for WMI, which needs COM and is not here: compiled into the program, in its namespace, so that
' Form1's GetObject("winmgmts:") finds it before Microsoft.VisualBasic's. ExecQuery takes the name out of
' "Select * from Win32_Process where name='...'" and returns the running processes of that name; a tool
' run by mono is named mono-sgen, so its program file is read from /proc/PID/cmdline; as on Windows, a
' tool started without an extension answers to its name with ".exe".
Imports System.IO

Module WMI
    Function GetObject(PathName As String) As Object
        Return New ServicioWMI
    End Function
End Module

Class ServicioWMI
    Function ExecQuery(Consulta As String) As List(Of Process)
        Dim Nombre As String = Text.RegularExpressions.Regex.Match(Consulta, "name='(.*)'").Groups(1).Value
        Return Process.GetProcesses().Where(Function(Proceso) EsProceso(Proceso, Nombre)).ToList()
    End Function

    Function EsProceso(Proceso As Process, Nombre As String) As Boolean
        Try
            If String.Equals(Proceso.ProcessName & ".exe", Nombre, StringComparison.OrdinalIgnoreCase) Then Return True
            Dim Argumentos() As String = File.ReadAllText("/proc/" & Proceso.Id & "/cmdline").Split(ChrW(0))
            Return Argumentos.Any(Function(Argumento) {Path.GetFileName(Argumento), Path.GetFileName(Argumento) & ".exe"}.Contains(Nombre))
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class

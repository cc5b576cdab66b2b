' Stand-in for one member of Visual Basic's run-time that fails here: My.Computer.Network.DownloadFile
' with showUI True throws on Mono, whose progress dialog is never built. Compiled into the program, it
' gives My.Computer a Network whose DownloadFile does the same download without the dialog.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Network As New Red
    End Class

    Friend Class Red
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(address As String, destinationFileName As String, userName As String, password As String, showUI As Boolean, connectionTimeout As Integer, overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace

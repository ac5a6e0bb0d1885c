' Stand-in for one member of Mono's Microsoft.VisualBasic, compiled in only off Windows:
' Mono's Network.DownloadFile throws NullReferenceException when showUI is True and does not
' create a missing target folder. This one creates the folder and downloads to the same file
' with Mono's own DownloadFile, without the progress dialog; the rest of Network stays Mono's.
Imports System.IO

Namespace My

    Partial Friend Class MyComputer

        Private ReadOnly _network As New MonoNetwork

        Public Shadows ReadOnly Property Network As MonoNetwork
            Get
                Return _network
            End Get
        End Property
    End Class

    Friend Class MonoNetwork
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Overloads Sub DownloadFile(address As String, destinationFileName As String, userName As String, password As String,
                                          showUI As Boolean, connectionTimeout As Integer, overwrite As Boolean)
            Directory.CreateDirectory(Path.GetDirectoryName(destinationFileName))
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace

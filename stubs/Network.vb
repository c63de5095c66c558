' Stand-in for My.Computer.Network.DownloadFile of Visual Basic's run-time library, whose
' progress dialog throws NullReferenceException under Mono. Compiled into the program; it takes
' the same arguments and downloads for real, without the progress dialog.
Namespace My

    Partial Friend Class MyComputer

        Private downloader As New Network

        Public Shadows ReadOnly Property Network() As Network
            Get
                Return downloader
            End Get
        End Property

    End Class

    Friend Class Network
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        ' connectionTimeout is in milliseconds; an existing file is kept unless overwrite is set.
        Public Overloads Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean, ByVal onUserCancel As FileIO.UICancelOption)
            If IO.File.Exists(destinationFileName) And Not overwrite Then
                Throw New IO.IOException("The destination file " & destinationFileName & " already exists.")
            End If
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(address)
            request.Timeout = connectionTimeout
            If userName <> String.Empty Then request.Credentials = New System.Net.NetworkCredential(userName, password)
            Using response As System.Net.WebResponse = request.GetResponse(), source As IO.Stream = response.GetResponseStream(), target As IO.FileStream = IO.File.Create(destinationFileName)
                source.CopyTo(target)
            End Using
        End Sub

    End Class

End Namespace

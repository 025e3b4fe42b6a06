' Stand-in for the VNC viewer that VncViewerObj.RunViewer starts as vnc\vncviewer.exe; the real
' viewer can't be had here. Given /listen N, it listens on TCP port N until it is closed and, for
' each connection, prints the peer's address and the first line the peer sends (a VNC server's
' greeting, such as RFB 003.008). It speaks no more of the protocol.
Imports System.Net
Imports System.Net.Sockets

Module Program
    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 OrElse args(0).ToLower() <> "/listen" Then
            Console.Error.WriteLine("usage: vncviewer /listen <port>")
            Return 2
        End If
        Dim listener As New TcpListener(IPAddress.Any, CInt(args(1)))
        listener.Start()
        Console.WriteLine("vncviewer: listening on port " & args(1))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.Tasks.Task.Run(Sub() report(client))
        Loop
    End Function

    Private Sub report(ByVal client As TcpClient)
        Using client
            Dim line As String = New IO.StreamReader(client.GetStream()).ReadLine()
            Console.WriteLine("vncviewer: {0} sent {1}", client.Client.RemoteEndPoint, line)
        End Using
    End Sub
End Module

' Stand-in for the licence server (downloads.example) that serves the key list: it can't be had here,
' so this one always refuses. Every HTTP request on 127.0.0.1 gets 403 Forbidden, and no key list is
' ever served. Start: mono LicenceServer.exe [port=80]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module LicenceServer
    Sub Main(ByVal args As String())
        Dim oListener As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 80))
        oListener.Start()
        Console.WriteLine("Licence server stand-in on " & oListener.LocalEndpoint.ToString() & ": refuses every request")
        Do
            Dim oClient As TcpClient = oListener.AcceptTcpClient()
            Dim oThread As New Thread(Sub() Refuse(oClient))
            oThread.IsBackground = True
            oThread.Start()
        Loop
    End Sub

    Private Sub Refuse(ByVal oClient As TcpClient)
        Using oClient
            Dim s As NetworkStream = oClient.GetStream()
            Dim r As New StreamReader(s, Encoding.ASCII)
            Dim sLine As String = r.ReadLine()
            Console.WriteLine("refused: " & sLine)
            Do While Not String.IsNullOrEmpty(sLine)
                sLine = r.ReadLine()
            Loop
            Dim ab As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 403 Forbidden" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            s.Write(ab, 0, ab.Length)
        End Using
    End Sub
End Module

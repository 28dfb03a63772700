' Stand-in for the makers' update server http://lcc.example and its proxy updates.example, which can't be had here.
' Listens on 127.0.0.1 (port 80 unless given) and answers ZendaFen's Updater, in proxy form
' ("GET http://lcc.example/... HTTP/1.1") or plain: each file of the given folder by its path, db.comp made from
' the db.txt beside it, and server_validation.asp?<key>; 404 for anything else.
' Start: mono UpdateServer.exe <folder> [port], with lcc.example and updates.example at 127.0.0.1 in /etc/hosts.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer
    Dim Folder As String

    Sub Main(ByVal Args() As String)
        Folder = Path.GetFullPath(Args(0))
        Dim Listener As New TcpListener(IPAddress.Loopback, If(Args.Length > 1, CInt(Args(1)), 80))
        Listener.Start()
        Console.WriteLine("Update server stand-in serving " & Folder)
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(Client))
        Loop
    End Sub

    Sub Answer(ByVal Client As TcpClient)
        Using Client
            Try
                Dim Stream As NetworkStream = Client.GetStream()
                Dim Reader As New StreamReader(Stream, Encoding.ASCII)
                Dim Url As New Uri(New Uri("http://lcc.example"), Reader.ReadLine().Split(" "c)(1))
                Do While Reader.ReadLine() <> ""
                Loop
                Dim Body As Byte() = Content(Uri.UnescapeDataString(Url.AbsolutePath).TrimStart("/"c), Url.Query)
                Dim Head As String = If(Body Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK") & vbCrLf &
                    "Content-Length: " & If(Body Is Nothing, 0, Body.Length) & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf
                Console.WriteLine(Now.ToString("HH:mm:ss ") & Head.Split(CChar(vbCr))(0) & "  " & Url.ToString())
                Stream.Write(Encoding.ASCII.GetBytes(Head), 0, Head.Length)
                If Body IsNot Nothing Then Stream.Write(Body, 0, Body.Length)
            Catch ex As Exception
                Console.WriteLine(ex.Message)   ' an empty request or a connection closed early: keep serving
            End Try
        End Using
    End Sub

    Function Content(ByVal Name As String, ByVal Query As String) As Byte()
        If Name = "server_validation.asp" Then Return Encoding.ASCII.GetBytes(EncryptKey(Uri.UnescapeDataString(Query.TrimStart("?"c))))
        If Name.EndsWith("/db.comp") Then
            Dim Text As Byte() = Content(Name.Remove(Name.Length - 7) & "db.txt", "")
            If Text Is Nothing Then Return Nothing
            Dim Packed As New MemoryStream
            Using Zip As New GZipStream(Packed, CompressionMode.Compress, True)
                Zip.Write(Text, 0, Text.Length)
            End Using
            ' The makers' db.comp has one byte after the gzip data: Updater.Decompress reads the size 5 bytes from the end.
            Packed.WriteByte(0)
            Return Packed.ToArray()
        End If
        Dim FilePath As String = Path.Combine(Folder, Name)
        Return If(File.Exists(FilePath), File.ReadAllBytes(FilePath), Nothing)
    End Function

    ' The server side of Updater.IsValidServer: what the client's own EncryptKey computes for the key.
    Function EncryptKey(ByVal Key As String) As String
        Return New ZendaFen.Updater(ZendaFen.LCCclass.ProgramCompanies.Indoor, "", "", "", False, False).EncryptKey(Key)
    End Function
End Module

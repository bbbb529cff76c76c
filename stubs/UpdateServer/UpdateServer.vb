'代替サーバー: 製造元の更新サーバーは入手できないため、その代わりに 127.0.0.1 でページを配信します。
'プログラムは http_proxy でここへ向けられ、"GET http://ホスト/パス/名前" を受けます。
'要求されたパスの最後の名前と同じファイルをフォルダーから返し、無ければ 404 を返します。
'使い方: mono UpdateServer.exe ポート番号 フォルダー
Public Module UpdateServer

    Public Sub Main(ByVal args As String())
        Start(CInt(args(0)), args(1))
        Console.WriteLine("更新情報の代替サーバー: 127.0.0.1:" & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    '127.0.0.1 の指定ポートで待ち受けを始め、要求ごとに応答する
    Public Function Start(ByVal intPort As Integer, ByVal strFolder As String) As Net.Sockets.TcpListener
        Dim lsnServer As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, intPort)
        lsnServer.Start()
        Dim thrServer As New Threading.Thread(Sub() Serve(lsnServer, strFolder))
        thrServer.IsBackground = True
        thrServer.Start()
        Return lsnServer
    End Function

    Private Sub Serve(ByVal lsnServer As Net.Sockets.TcpListener, ByVal strFolder As String)
        Do
            Dim tcpClient As Net.Sockets.TcpClient
            Try
                tcpClient = lsnServer.AcceptTcpClient()
            Catch ex As Exception
                Exit Sub    '待ち受けが止められた
            End Try
            Using tcpClient
                Dim stmNet As IO.Stream = tcpClient.GetStream()
                Dim rdr As New IO.StreamReader(stmNet)
                Dim strRequest As String = rdr.ReadLine()
                Do While rdr.ReadLine() <> ""
                Loop
                ' The host, the directories and the query are ignored, and only the name after the
                ' last slash picks the file. Any URL ending in that name gets the same page.
                Dim strPath As String = strRequest.Split(" "c)(1).Split("?"c)(0)
                Dim strFile As String = IO.Path.Combine(strFolder, strPath.Substring(strPath.LastIndexOf("/") + 1))
                Dim strStatus As String = "200 OK"
                Dim bytBody As Byte() = New Byte() {}
                If IO.File.Exists(strFile) Then
                    bytBody = IO.File.ReadAllBytes(strFile)
                Else
                    strStatus = "404 Not Found"
                End If
                Dim bytHead As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & strStatus & vbCrLf & _
                    "Content-Type: text/html; charset=utf-8" & vbCrLf & "Content-Length: " & bytBody.Length & vbCrLf & _
                    "Connection: close" & vbCrLf & vbCrLf)
                stmNet.Write(bytHead, 0, bytHead.Length)
                stmNet.Write(bytBody, 0, bytBody.Length)
            End Using
        Loop
    End Sub
End Module

' スタブ: 登録サーバ（apps.example:80 の /renretix.php）の代わり。
' このマシンのループバックのポート 80 で待ち受け、リクエストを読み、_OK<hr> を含まない
' HTTP 応答を返して接続を閉じる。ライセンスサーバの代わりなので、登録は常に断る。
' apps.example は hosts の「127.0.0.1 apps.example」でこのマシンを指す。

Module RegServer

    ''' <summary>
    ''' Accepts one connection at a time on loopback port 80, logs the request (read through its
    ''' blank line plus Content-Length bytes, decoded as Shift_JIS), and replies 200 with body
    ''' _NG&lt;hr&gt; before closing.
    ''' </summary>
    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 80)
        listener.Start()
        Console.WriteLine("RegServer: 127.0.0.1:80")
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    client.ReceiveTimeout = 5000
                    Dim stream As NetworkStream = client.GetStream()
                    Console.WriteLine(ReadRequest(stream))
                    Dim body() As Byte = Encoding.ASCII.GetBytes("_NG<hr>")
                    Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf &
                        "Content-Type: text/html" & vbCrLf &
                        "Content-Length: " & body.Length & vbCrLf &
                        "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Function ReadRequest(ByVal stream As NetworkStream) As String
        ' ヘッダーと Content-Length 分の本文を読む
        Dim enc As Encoding = Encoding.GetEncoding("shift_jis")
        Dim mem As New IO.MemoryStream
        Dim buf(4095) As Byte
        Dim iHead As Integer = -1
        Dim iLength As Integer = 0
        Do
            Dim n As Integer = stream.Read(buf, 0, buf.Length)
            If n = 0 Then Exit Do
            mem.Write(buf, 0, n)
            Dim sText As String = Encoding.ASCII.GetString(mem.ToArray())
            If iHead < 0 Then
                iHead = sText.IndexOf(vbCrLf & vbCrLf)
                If iHead >= 0 Then
                    For Each sLine As String In sText.Substring(0, iHead).Split({vbCrLf}, StringSplitOptions.None)
                        If sLine.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then
                            iLength = CInt(sLine.Substring(15).Trim())
                        End If
                    Next
                End If
            End If
        Loop Until iHead >= 0 AndAlso mem.Length >= iHead + 4 + iLength
        Return enc.GetString(mem.ToArray())
    End Function

End Module

''' <summary>
''' Drives Form1 over loopback TCP. In client mode the form sends to a one-shot Peer listener. In
''' server mode test TcpClients connect to the form. The file also covers how received data is shown
''' and how the log is saved. Each test builds its own FormDriver, and the INI text it writes
''' decides the mode, port and IP the form starts with.
''' </summary>
Public Class CommunicationTests

    ' テストの相手: 1 回だけ受信して、その内容を返し、bReply を送り返す（bMore があれば少し後に続けて送る）
    Private Shared Function Peer(ByVal oListener As TcpListener, ByVal bReply() As Byte, Optional ByVal bMore() As Byte = Nothing) As Task(Of Byte())
        ' Reads once, up to 100 bytes, so it returns whatever the form's first write delivered.
        ' Stopping the listener frees the port once the single exchange is done.
        Return Task.Run(Function()
                            Using oClient As TcpClient = oListener.AcceptTcpClient()
                                Dim buf(99) As Byte
                                Dim n As Integer = oClient.GetStream().Read(buf, 0, buf.Length)
                                oClient.GetStream().Write(bReply, 0, bReply.Length)
                                If bMore IsNot Nothing Then
                                    Threading.Thread.Sleep(300)
                                    oClient.GetStream().Write(bMore, 0, bMore.Length)
                                End If
                                oListener.Stop()
                                Return buf.Take(n).ToArray()
                            End Using
                        End Function)
    End Function

    ''' <summary>
    ''' Port 0 lets the OS pick a free port. The listener comes back ByRef, already listening, so
    ''' the caller can hand it to Peer before the form connects.
    ''' </summary>
    Private Shared Function ClientAt(ByRef oListener As TcpListener) As FormDriver
        oListener = New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        Return New FormDriver(FormDriver.Lan("クライアント", CType(oListener.LocalEndpoint, IPEndPoint).Port, "127.0.0.1"))
    End Function

    <Fact>
    Public Sub ClientSend_SendsHexAndText_ShowsTheReplyAndCountsTheLog()
        Dim oListener As TcpListener = Nothing
        Using d As FormDriver = ClientAt(oListener)
            Dim tPeer As Task(Of Byte()) = Peer(oListener, {&H4F}, {&H4B})   ' 返事は 2 回に分かれて届く
            ' Bracketed pairs are sent as hex bytes and other text as its characters, so this box
            ' sends 41 42 43.
            d.Form.TextBox111.Text = "[41][42]C"
            d.Form.Button2.PerformClick()

            Assert.Equal(New Byte() {&H41, &H42, &H43}, tPeer.Result)
            ' The reply arrives as 4F and then 4B 300 ms later, yet both bytes show together.
            Assert.Equal("[4F][4B]", d.Form.TextBox121.Text)
            ' One send plus one reception makes 2, so the split reply counts as a single entry.
            Assert.Equal("データ件数" & vbCrLf & "2件", d.Form.Label4.Text)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ClientSend_WithAnEmptySendBoxOrARefusedConnection_SaysSoAndLogsTheError()
        ' The port was free a moment ago and nothing listens on it now, so the connection is
        ' refused.
        Dim iPort As Integer = FormDriver.FreePort()
        Dim sErrLog As String = IO.Path.Combine(FormDriver.AppPath, "err" & Format(Now, "yyyyMMdd") & ".log")
        ' Deleting the day's log first makes the header the first line.
        IO.File.Delete(sErrLog)
        Using d As New FormDriver(FormDriver.Lan("クライアント", iPort, "127.0.0.1"))
            ' With the send box empty the form only shows a message and does not connect.
            d.Form.Button2.PerformClick()
            Assert.Equal("送信データがありません。", d.Messages.Single())

            d.Form.TextBox111.Text = "[41]"
            d.Form.Button2.PerformClick()
            Assert.True(d.Form.LabelErrorDisp2.Visible)
            Assert.Equal(Color.Red, d.Form.LabelErrorDisp2.ForeColor)
            Assert.EndsWith(" 127.0.0.1", d.Form.LabelErrorDisp2.Text)
            Dim sLines() As String = IO.File.ReadAllLines(sErrLog)
            Assert.Equal("[ERROR]", sLines(0))
            Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d=.+ 127\.0\.0\.1$", sLines(1))
        End Using
    End Sub

    <Fact>
    Public Sub ServerReceive_ShowsTheBytes_AndAnswersWithTheSendBox()
        Dim iPort As Integer = FormDriver.FreePort()
        Using d As New FormDriver(FormDriver.Lan("サーバ", iPort, ""))
            d.Form.TextBox111.Text = "[06]OK"
            ' 先に接続して何も送らない相手は切られ、次の相手に答える（直っていなければ、6 秒後の 1 バイトまで待ち続ける）
            Using oSilent As New TcpClient, oClient As New TcpClient
                ' The silent client connects first. Its single byte arrives only after 6 s, well
                ' past the 5 s that WaitFor allows.
                oSilent.Connect("127.0.0.1", iPort)
                Task.Delay(6000).ContinueWith(Sub(t) oSilent.Client.Send({&H58}))
                oClient.Connect("127.0.0.1", iPort)
                oClient.GetStream().Write({1, 2, &H41}, 0, 3)
                ' The form runs on the test thread, so WaitFor must pump messages for the received
                ' bytes to appear.
                Assert.True(d.WaitFor(Function() d.Form.TextBox121.Text = "[01][02][41]"))

                Dim buf(99) As Byte
                oClient.ReceiveTimeout = 5000
                Dim n As Integer = oClient.GetStream().Read(buf, 0, buf.Length)
                ' The answer is the send box [06]OK turned into bytes 06 4F 4B.
                Assert.Equal(New Byte() {6, &H4F, &H4B}, buf.Take(n).ToArray())
            End Using
            Assert.Equal("データ件数" & vbCrLf & "2件", d.Form.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReceivedDisplay_DoubleClickSwitchesBetweenHexAndText()
        Using d As New FormDriver()
            d.Form.TextBox121.Text = "[4F][4B][0D]"
            d.Form.TextBox122.Text = "[4F][4B][0D]"
            ' OnDoubleClick is protected, so it is called through reflection to raise the
            ' DoubleClick event without a mouse.
            Dim onDoubleClick As MethodInfo = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            onDoubleClick.Invoke(d.Form.TextBox121, {EventArgs.Empty})
            ' Printable bytes show as text and 0D shows as ■; a second double-click restores the
            ' hex form.
            Assert.Equal("OK■", d.Form.TextBox121.Text)
            onDoubleClick.Invoke(d.Form.TextBox121, {EventArgs.Empty})
            Assert.Equal("[4F][4B][0D]", d.Form.TextBox121.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveLog_SaysWhenEmpty_AndWritesEachEntryUnderTheLogSection()
        Dim oListener As TcpListener = Nothing
        Using d As FormDriver = ClientAt(oListener)
            d.Form.SToolStripMenuItem_Save.PerformClick()
            Assert.Equal("保存するデータがありません。", d.Messages.Single())

            Dim tPeer As Task(Of Byte()) = Peer(oListener, {&H4F, &H4B, 1})
            d.Form.TextBox111.Text = "ABC"
            d.Form.Button2.PerformClick()
            ' Waiting for the peer ensures the exchange is over before the log is saved.
            tPeer.Wait()
            d.Form.SToolStripMenuItem_Save.PerformClick()

            ' The saved path is cut out of the confirmation message, and backslashes become
            ' slashes so one pattern fits either separator.
            Dim sFile As String = d.Messages.Last().Replace("データを保存しました。ファイル名　", "").Replace("\", "/")
            Assert.Matches("/\d{14}\.txt$", sFile)
            Dim sLines() As String = IO.File.ReadAllLines(sFile)
            Assert.Equal("[LOG]", sLines(0))
            ' Sent bytes are logged as hex even though "ABC" was typed as text.
            Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d\.\d{3}=Send \[41\]\[42\]\[43\]$", sLines(1))
            ' In the received entry printable bytes appear as text and 01 stays bracketed hex.
            Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d\.\d{3}=Rece OK\[01\]$", sLines(2))
        End Using
    End Sub

End Class

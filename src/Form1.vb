Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports System.Management

''' <summary>
''' A test tool for TCP messages that works as either a client or a server, with one form holding
''' the settings, the traffic log and a registration gate. In client mode, Button2 turns the
''' bracketed hex text in TextBox111 into bytes with HexToByte, and SoketCom sends them to
''' sPC_IP:iPC_Port and collects the reply. In server mode, DefaultScreen starts objTcpListener on
''' the configured port and enables Timer1; each tick accepts one pending connection, shows the
''' request and answers it with the TextBox111 bytes. Both paths show data through ByteToHex and
''' append to the shared sLog/iLog log, which the Save menu writes out. Mode, port and IP are kept
''' in an INI file beside the executable. At load, a value derived from the first MAC address is
''' compared with a registry value; on a mismatch the form shows the registration panel instead of
''' the main screen.
''' </summary>
Public Class Form1

    Dim sAppName As String = "ソケット通信(LAN)"
    ''' <summary>
    ''' Besides naming the INI file and the registry subkey, this text is put through a Replace
    ''' during the registration check at load, so changing it changes the expected registration
    ''' value.
    ''' </summary>
    Dim sAppExe As String = "MelteTro"
    ''' <summary>
    ''' The registration check strips "Ver " to get the registry value name, and keeps the last four
    ''' digits of the number, so the "Ver d.dd" shape matters.
    ''' </summary>
    Dim sAppVersion As String = "Ver 1.00"
    Dim sAppCopyright As String = "Copyright © 2012 Sample Kobo"
    ''' <summary>
    ''' The folder that holds the INI file, the saved traffic logs and the daily error logs.
    ''' </summary>
    Dim sAppPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    Dim sAppCost As String = "アプリケーションの登録を行います。" & vbCrLf & vbCrLf & _
     "登録後は、無料でお使い頂けます。" & vbCrLf
    ''' <summary>
    ''' Sent as field s10 of the registration request.
    ''' </summary>
    Dim iAppCost As Long = 0
    ''' <summary>
    ''' Captured once at load; panels are placed relative to this position and DefaultScreen moves
    ''' the form back to it.
    ''' </summary>
    Dim iAppLeft As Long
    Dim iAppTop As Long

    ''' <summary>
    ''' Opens a new TcpClient to the shared sPC_IP/iPC_Port (Button2 sets them first), writes the
    ''' whole send buffer, then reads into a fixed buffer from offset iRecv. Reading stops when the
    ''' peer closes or no more data arrives within one second. The full buffer is returned
    ''' untrimmed, and the ByRef iRecv tells the caller how many bytes are valid. Errors are logged
    ''' and shown in LabelErrorDisp2 rather than thrown, so the caller gets whatever arrived before
    ''' the failure.
    ''' </summary>
    Private Function SoketCom(ByVal sender As Object, ByVal e As EventArgs, ByVal bytSendBuffer As Byte(), Optional ByRef iRecv As Integer = 0) As Byte()
        ' Upper bound 1072 gives 1073 bytes, the largest reply that can be captured.
        Dim bytRecvBuffer(1072) As Byte
        Dim bytSB As Integer
        objTcpClient = New TcpClient
        Try
            With objTcpClient
                '指定されたサーバーに接続
                .Connect(sPC_IP, iPC_Port)
                'データの送信・受信処理
                objNetStream = .GetStream

                With objNetStream
                    'データ送信
                    .Write(bytSendBuffer, 0, bytSendBuffer.Length)
                    'データ受信（切断されるか、1秒間続きが届かなくなるまで）
                    Do
                        ' The requested count shrinks as iRecv grows. Once the buffer is full the
                        ' count is zero, Read returns 0, and the loop ends.
                        bytSB = .Read(bytRecvBuffer, iRecv, bytRecvBuffer.Length - iRecv)
                        ' Zero also means the peer closed the connection. The loop condition's
                        ' Poll waits up to 1,000,000 microseconds (one second) and reports
                        ' readable on either new data or closure, so a closure surfaces here on
                        ' the next Read.
                        If bytSB = 0 Then
                            Exit Do
                        End If
                        iRecv = iRecv + bytSB
                    Loop While .DataAvailable = True OrElse objTcpClient.Client.Poll(1000000, SelectMode.SelectRead)
                End With
            End With
        Catch ex As Exception
            objTcpClient.Close()
            iLANErr = 1
            ' The target IP is appended so that the dated error log shows which host failed.
            Call ErrorLogWrite(ex.Message & " " & sPC_IP)
            LabelErrorDisp2.Text = Now & " " & ex.Message & " " & sPC_IP
            LabelErrorDisp2.ForeColor = Color.Red
            LabelErrorDisp2.Visible = True
        End Try
        objTcpClient.Close()
        ' The caller must cut this down to iRecv bytes; the bytes past that point are leftover
        ' zeros.
        SoketCom = bytRecvBuffer

    End Function

    ''' <summary>
    ''' Renders each byte as an uppercase two-digit token in brackets: {&amp;H0A, &amp;HFF} becomes
    ''' "[0A][FF]", and an empty array gives "". HexToByte, HexToStr3 and HexToStr4 all parse this
    ''' form.
    ''' </summary>
    Private Function ByteToHex(ByVal s() As Byte) As String
        Dim tmp As String = ""
        Dim i As Integer

        For i = 0 To s.Length - 1
            tmp = tmp & "[" & Microsoft.VisualBasic.Right("0" & Hex(s(i)), 2) & "]"
        Next
        ByteToHex = tmp
    End Function

    ''' <summary>
    ''' Parses mixed text into bytes: each "[hh]" token yields one byte and any other character
    ''' yields its Asc code, so "A[0D]" gives {&amp;H41, &amp;H0D} and iMax = 2. A character whose
    ''' Asc falls outside 0–255 stops parsing, replaces the caller's s with that character (the
    ''' callers show it in their error message) and leaves iMax at 0. Empty input also gives iMax 0,
    ''' which the callers treat as invalid.
    ''' </summary>
    Private Function HexToByte(ByRef s As String, Optional ByRef iMax As Integer = 0) As Byte()
        Dim buf() As Byte
        Dim tmp() As Byte
        Dim MaxIndex As Integer = -1
        Dim i As Integer
        Dim c As String

        ' Each pass consumes at least one character and stores one byte, so Len(s)+1 slots always
        ' suffice.
        ReDim buf(Len(s))

        c = s
        Do While Len(c) <> 0
            MaxIndex = MaxIndex + 1

            If Mid(c, 1, 1) = "[" And c.Length >= 4 And Mid(c, 4, 1) = "]" Then
                Try
                    ' The "&h" prefix makes VB's string-to-number conversion read the two
                    ' characters as hex. Text like "[G1]" throws, and the Catch then takes "[" as
                    ' an ordinary character and moves on by one.
                    buf(MaxIndex) = ("&h" & Mid(c, 2, 2)) * 1
                    c = Mid(c, 5)
                Catch ex As Exception
                    If Asc(Mid(c, 1, 1)) < 0 Or Asc(Mid(c, 1, 1)) > 255 Then
                        MaxIndex = -1
                        s = Mid(c, 1, 1)
                        Exit Do
                    End If
                    buf(MaxIndex) = Asc(Mid(c, 1, 1))
                    c = Mid(c, 2)
                End Try
            Else
                If Asc(Mid(c, 1, 1)) < 0 Or Asc(Mid(c, 1, 1)) > 255 Then
                    MaxIndex = -1
                    s = Mid(c, 1, 1)
                    Exit Do
                End If
                buf(MaxIndex) = Asc(Mid(c, 1, 1))
                c = Mid(c, 2)
            End If

        Loop

        ' With MaxIndex = -1 this gives an empty array; otherwise it gives exactly MaxIndex+1
        ' bytes.
        ReDim tmp(MaxIndex)
        For i = 0 To MaxIndex
            tmp(i) = buf(i)
        Next
        HexToByte = tmp
        iMax = MaxIndex + 1
    End Function

    ''' <summary>
    ''' Turns bracket-hex text into readable text for the saved log. Tokens in the printable ASCII
    ''' range &amp;H20–&amp;H7E become their character, other tokens stay bracketed, and stray text
    ''' is copied as is: "[41][0D]" gives "A[0D]".
    ''' </summary>
    Private Function HexToStr3(ByVal s As String) As String
        Dim tmp As String = ""
        Dim tmp2 As String = ""
        Do While Len(s) <> 0
            If Mid(s, 1, 1) = "[" And s.Length >= 4 And Mid(s, 4, 1) = "]" Then
                Try
                    tmp2 = Mid(s, 2, 2)
                    If ("&h" & tmp2) * 1 >= &H20 And ("&h" & tmp2) * 1 <= &H7E Then
                        tmp = tmp & Chr("&h" & tmp2)
                    Else
                        tmp = tmp & "[" & tmp2 & "]"
                    End If
                    s = Mid(s, 5)
                Catch ex As Exception
                    tmp = tmp & Mid(s, 1, 1)
                    s = Mid(s, 2)
                End Try
            Else
                tmp = tmp & Mid(s, 1, 1)
                s = Mid(s, 2)
            End If
        Loop
        HexToStr3 = tmp
    End Function

    ''' <summary>
    ''' Same scan as HexToStr3, but non-printable tokens become "■" so the view shows one mark per
    ''' byte: "[41][0D]" gives "A■". Used by the TextBox121 double-click toggle.
    ''' </summary>
    Private Function HexToStr4(ByVal s As String) As String
        Dim tmp As String = ""
        Dim tmp2 As String

        Do While Len(s) <> 0
            If Mid(s, 1, 1) = "[" And s.Length >= 4 And Mid(s, 4, 1) = "]" Then
                Try
                    tmp2 = Mid(s, 2, 2)
                    If ("&h" & tmp2) * 1 >= &H20 And ("&h" & tmp2) * 1 <= &H7E Then
                        tmp = tmp & Chr("&h" & tmp2)
                    Else
                        tmp = tmp & "■"
                    End If
                    s = Mid(s, 5)
                Catch ex As Exception
                    tmp = tmp & Mid(s, 1, 1)
                    s = Mid(s, 2)
                End Try
            Else
                tmp = tmp & Mid(s, 1, 1)
                s = Mid(s, 2)
            End If
        Loop
        HexToStr4 = tmp
    End Function

    Private Function IP_Check(ByVal sIP As String) As Boolean
        ' IPアドレスのチェック
        Dim sIPs() As String
        ' Removing the dots from ".." leaves "", which IsNumeric rejects.
        If IsNumeric(Replace(sIP, ".", "", 1, -1, CompareMethod.Binary)) Then
            sIPs = Split(sIP, ".", -1, CompareMethod.Binary)
            If sIPs.Length = 4 AndAlso IsNumeric(sIPs(0)) AndAlso IsNumeric(sIPs(1)) AndAlso IsNumeric(sIPs(2)) AndAlso IsNumeric(sIPs(3)) Then
                If sIPs(0) >= 0 And sIPs(0) <= 255 And (sIPs(1) >= 0 And sIPs(1) <= 255) And (sIPs(2) >= 0 And sIPs(2) <= 255) And (sIPs(3) >= 0 And sIPs(3) <= 255) Then
                    IP_Check = True
                Else
                    IP_Check = False
                End If
            Else
                IP_Check = False
            End If
        Else
            IP_Check = False
        End If
    End Function

    ''' <summary>
    ''' Numeric text from 0 to 65535. Empty text fails the IsNumeric test.
    ''' </summary>
    Private Function Port_Check(ByVal sPort As String) As Boolean
        ' ポート番号のチェック
        If IsNumeric(sPort) Then
            If sPort * 1 >= 0 And sPort * 1 <= 65535 Then
                Port_Check = True
            Else
                Port_Check = False
            End If
        Else
            Port_Check = False
        End If
    End Function

    ''' <summary>
    ''' Requires whole "[hh]" groups: length a multiple of 4, "[" and "]" at positions 1 and 0 mod
    ''' 4, and hex digits between them. "[0D][0A]" passes and "[0D]x" fails; an empty string passes
    ''' because the loop never runs.
    ''' </summary>
    Private Function Delimiter_Check(ByVal sDelimiter As String) As Boolean
        ' デリミタのチェック
        Dim i As Integer
        Delimiter_Check = True
        If sDelimiter.Length Mod 4 = 0 Then
            For i = 1 To sDelimiter.Length
                Select Case i Mod 4
                    Case 1
                        If Mid(sDelimiter, i, 1) <> "[" Then Delimiter_Check = False
                    Case 2, 3
                        If InStr("0123456789ABCDEFabcdef", Mid(sDelimiter, i, 1), CompareMethod.Binary) = 0 Then Delimiter_Check = False
                    Case 0
                        If Mid(sDelimiter, i, 1) <> "]" Then Delimiter_Check = False
                End Select
            Next
        Else
            Delimiter_Check = False
        End If
    End Function

    ''' <summary>
    ''' Empty text passes; otherwise it must be numeric and from 0 to 9999.
    ''' </summary>
    Private Function WaitTime_Check(ByVal sWaitTime As String) As Boolean
        ' 待ち時間のチェック
        WaitTime_Check = True
        If sWaitTime <> "" Then
            If IsNumeric(sWaitTime) Then
                If Not (sWaitTime * 1 >= 0 And sWaitTime * 1 <= 9999) Then
                    WaitTime_Check = False
                End If
            Else
                WaitTime_Check = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the MACAddress of the first adapter WMI enumerates with a non-null MAC
    ''' (colon-separated), or "" when none is found. The registration value at load is derived from
    ''' it.
    ''' </summary>
    Private Function Mac_Get() As String
        ' MACアドレスの取得
        Dim mo As ManagementObject
        Dim mc As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
        Dim moc As ManagementObjectCollection = mc.Get()
        Mac_Get = ""
        For Each mo In moc
            Mac_Get = mo("MacAddress")
            Exit For
        Next
    End Function

    ''' <summary>
    ''' Reads from HKEY_CURRENT_USER without write access and returns "" when the subkey is absent.
    ''' </summary>
    Private Function Reg_Get(ByVal sSubKeyName As String, ByVal sRegName As String) As String
        ' レジストリの読込
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey(sSubKeyName, False)
        If rKey Is Nothing Then
            Reg_Get = ""
        Else
            Dim sRegData As String = DirectCast(rKey.GetValue(sRegName), String)
            rKey.Close()
            Reg_Get = sRegData
        End If
    End Function

    ''' <summary>
    ''' CreateSubKey opens the subkey or creates it, so the first registration needs no separate
    ''' step.
    ''' </summary>
    Private Sub Reg_Put(ByVal sSubKeyName As String, ByVal sRegName As String, ByVal sRegData As String)
        ' レジストリの書込
        Dim rKey As RegistryKey = Registry.CurrentUser.CreateSubKey(sSubKeyName)
        rKey.SetValue(sRegName, sRegData)
        rKey.Close()
    End Sub

    ''' <summary>
    ''' Creating the subkey first guarantees it exists, since DeleteSubKeyTree throws when the key
    ''' is missing.
    ''' </summary>
    Private Sub Reg_Del(ByVal sSubKeyName As String)
        ' レジストリの削除
        Dim rKey As RegistryKey = Registry.CurrentUser.CreateSubKey(sSubKeyName)
        rKey.Close()
        Registry.CurrentUser.DeleteSubKeyTree(sSubKeyName)
    End Sub

    ''' <summary>
    ''' Used by the uninstall path to delete the parent key only when no other subkey remains under
    ''' it.
    ''' </summary>
    Private Function Reg_SubCount(ByVal sSubKeyName As String) As Integer
        ' サブキー数の取得
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey(sSubKeyName, False)
        Reg_SubCount = rKey.SubKeyCount
        rKey.Close()
    End Function

    ''' <summary>
    ''' Resolves Server, connects to port 80 on its first address, sends Request verbatim as
    ''' Shift-JIS bytes (the caller builds the whole HTTP message), and reads until the server
    ''' closes. The entire response, headers included, is decoded as Shift-JIS. Any exception inside
    ''' the Try returns "", which the caller treats as a failed registration.
    ''' </summary>
    Private Function Http_Get(ByVal Server As String, ByVal Path As String, ByVal Request As String) As String
        ' HTTP送受信
        Dim enc As Encoding = Encoding.GetEncoding("shift_jis")
        Dim ipEnd As IPEndPoint
        Dim ipAdd As IPAddress
        Dim reqBytes As Byte() = enc.GetBytes(Request)
        ipAdd = Dns.GetHostEntry(Server).AddressList(0)
        ipEnd = New IPEndPoint(ipAdd, 80)
        Dim sock As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        Try
            sock.Connect(ipEnd)
            sock.Send(reqBytes, reqBytes.Length, SocketFlags.None)
            Dim mem As MemoryStream
            Dim resBytes(4095) As Byte
            mem = New MemoryStream
            Dim resMsg As String
            Do
                Dim resSize As Integer = sock.Receive(resBytes, resBytes.Length, SocketFlags.None)
                If resSize = 0 Then
                    Exit Do
                End If
                mem.Write(resBytes, 0, resSize)
            Loop
            ' GetBuffer can return an array longer than the data written, so the decode is limited
            ' to mem.Length.
            resMsg = enc.GetString(mem.GetBuffer(), 0, CInt(mem.Length))
            mem.Close()
            sock.Shutdown(SocketShutdown.Both)
            sock.Close()
            Http_Get = resMsg
        Catch ex As Exception
            Http_Get = ""
        End Try
    End Function

    ''' <summary>
    ''' Set to 1 by SoketCom when a connection attempt fails.
    ''' </summary>
    Dim iLANErr As Integer = 0
    Const iLogMax As Integer = 2000
    ''' <summary>
    ''' Filled from index 1 upward, because iLog is incremented before each store. Column 0 is never
    ''' used, and once iLog reaches iLogMax further traffic is no longer recorded.
    ''' </summary>
    Dim sLog(2, iLogMax) As String  ' 0=Time 1=Send/Rece 2=Byte
    Dim iLog As Integer = 0

    ''' <summary>
    ''' Stops a second copy, makes sure the INI file exists, loads mode, port and IP with fallback
    ''' defaults, then runs the registration check that chooses between the main screen and the
    ''' registration panel.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The count includes this process, so more than one means another process with the same
        ' name is running. End then terminates at once.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MsgBox("二重起動されました。このプログラムは終了します。", _
                MsgBoxStyle.Critical, sAppName)
            End
        End If

        Dim aINI As New IniFile
        Dim sINI As String
        Dim iFile As Integer
        Dim sTmp As String
        Dim sTmp2 As String
        Dim sTmp3 As String
        Dim sTmp4 As String
        Dim sTmp5 As String
        Dim lTmp1 As Long

        sINI = sAppPath & "\" & sAppExe & ".ini"
        iFile = FreeFile()                      ' フリーファイル番号の取得 
        ' Creates an empty INI file when none exists; OpenMode.Output followed by an immediate
        ' close leaves a zero-length file.
        If System.IO.File.Exists(sINI) = False Then
            FileOpen(iFile, sINI, OpenMode.Output)
            FileClose(iFile)
        End If

        Me.Text = sAppName
        iAppLeft = Me.Left
        iAppTop = Me.Top
        ' These two item strings are the exact values compared against by the load, save and
        ' change handlers.
        ComboBox211.Items.Clear() : ComboBox211.Items.Add("クライアント") : ComboBox211.Items.Add("サーバ")
        sTmp = aINI.IniFileRead("LAN", "Mode", "クライアント", sINI)
        If sTmp = "クライアント" Or sTmp = "サーバ" Then
        Else
            sTmp = "クライアント"
        End If
        ComboBox211.SelectedItem = sTmp
        sTmp = aINI.IniFileRead("LAN", "Port", "1280", sINI)
        If Port_Check(sTmp) = False Then
            MsgBox("ポート番号が正しくないため初期値に変更しました。", MsgBoxStyle.Information, sAppName)
            sTmp = "1280"
        End If
        TextBox212.Text = sTmp
        ' In server mode no IP is read and the IP box is disabled.
        If ComboBox211.SelectedItem = "クライアント" Then
            Label1.Text = "クライアント"
            sTmp = aINI.IniFileRead("LAN", "IP", "192.168.1.1", sINI)
            If IP_Check(sTmp) = False Then
                MsgBox("送信先IPが正しくないため初期値に変更しました。", MsgBoxStyle.Information, sAppName)
                sTmp = "192.168.1.1"
            End If
            TextBox213.Text = sTmp
        Else
            Label1.Text = "サーバ"
            TextBox213.Enabled = False
        End If

        ' Hides the menu entry that opens the radio-button mode panel (GroupBox22).
        ToolStripMenuItem_Mode.Visible = False

        ' Reg Check
        sTmp = Replace(sAppExe, "MelteTro", "1", 1, -1, CompareMethod.Binary)
        ' With the current fields, the Replace gives "1" and the version gives "Ver 1.00" →
        ' "01.00" → "0100", so sTmp is "10100".
        sTmp = sTmp & Microsoft.VisualBasic.Right(Replace(Replace(sAppVersion, "Ver ", "0", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary), 4)
        ' Decimal 10100 rendered in octal is "23564", and the next line reads those digits back as
        ' the number 23564.
        sTmp5 = Convert.ToString(Convert.ToInt64(sTmp, 10), 8)
        lTmp1 = sTmp5 * 1
        ' The MAC without colons, parsed as hex. The sum with lTmp1 is shown in octal in
        ' TextBoxReg (the value stored on registration) and in decimal in TextBoxSV (sent to the
        ' server).
        sTmp = Replace(Mac_Get, ":", "", 1, -1, CompareMethod.Binary)
        sTmp3 = Convert.ToString(Convert.ToInt64(sTmp, 16) + lTmp1, 8)
        sTmp4 = Convert.ToString(Convert.ToInt64(sTmp, 16) + lTmp1, 10)
        ' Reads the value named after the version without "Ver " (for example "1.00") under this
        ' application's registration subkey.
        sTmp2 = Reg_Get("SoftWare\" & "RenreTix\" & sAppExe, Replace(sAppVersion, "Ver ", "", 1, -1, CompareMethod.Binary))
        ' A match means registration is already done and the main screen is shown; otherwise only
        ' the registration panel (GroupBox31) is left visible and the menu is disabled.
        If sTmp3 = sTmp2 Then
            Call DefaultScreen()
        Else
            TextBoxReg.Text = sTmp3
            TextBoxSV.Text = sTmp4
            GroupBox11.Visible = False : GroupBox12.Visible = False : GroupBox21.Visible = False : GroupBox22.Visible = False : GroupBox31.Visible = True : Label1.Visible = False : Button2.Visible = False : Button3.Visible = False : Label4.Visible = False
            Me.Width = 450 : Me.Height = 300 : Me.Left = iAppLeft + 175 : MenuStrip1.Enabled = False : GroupBox31.Left = 30 : GroupBox31.Top = 50
            MsgBox(sAppCost, MsgBoxStyle.Information, sAppName)
            LabelErrorDisp.Text = "インターネットに接続して登録します。" : LabelErrorDisp.ForeColor = Color.Blue : LabelErrorDisp.Visible = True
            LabelErrorDisp2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Every Me.Close path in this form passes through this confirmation, and Cancel keeps the form
    ''' open.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' 確認ダイアログ
        If MsgBox("終了します。", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "メッセージ") = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Server-mode polling. When a connection is pending, one client is accepted per tick and read
    ''' into a 2049-byte buffer while data is available. Once the data stops, the request is shown
    ''' and logged, the TextBox111 bytes are sent back on the same stream and logged, and the client
    ''' is closed. With nothing received, the loop waits up to one second via Poll. It gives up if
    ''' nothing comes or if the socket turns readable with zero bytes available, which means the
    ''' peer closed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' 常時受信
        Dim byt(2048) As Byte
        Dim sTmp As String = ""
        Dim j As Integer
        Dim k As Integer
        Dim objNetStream As System.Net.Sockets.NetworkStream
        Dim tcp As System.Net.Sockets.TcpClient
        With objTcpListener
            If .Pending() = True Then
                ' 接続要求が来ている
                ' TcpClientオブジェクトを取得して通信に使われるNetworkStreamを取得する
                tcp = .AcceptTcpClient()
                objNetStream = tcp.GetStream()

                ' データを受信して、バイト型の配列に格納する
                With objNetStream
                    Do
                        ' j starts at 0 on every tick. A full buffer also takes the Else branch
                        ' and is handled as a complete request.
                        If .DataAvailable And j < byt.Length Then
                            'ストリームが読み取り可能かを調べる
                            j = j + .Read(byt, j, byt.Length - j)
                        Else
                            If j <> 0 Then
                                Dim resByte(j - 1) As Byte
                                For k = 0 To j - 1
                                    resByte(k) = byt(k)
                                Next
                                TextBox121.Text = ByteToHex(resByte)
                                TextBox122.Text = ByteToHex(resByte)
                                If iLog < iLogMax Then
                                    iLog = iLog + 1
                                    sLog(0, iLog) = Format(Now, "yyyy/MM/dd HH:mm:ss.fff") : sLog(1, iLog) = "Rece" : sLog(2, iLog) = ByteToHex(resByte)
                                    Label4.Text = "データ件数" & vbCrLf & iLog & "件"
                                End If
                                sTmp = TextBox111.Text
                                ' k is reused as the byte count. If the reply text is invalid,
                                ' sTmp now holds the offending character, and the connection is
                                ' closed without a reply, after the request was already shown and
                                ' logged.
                                Dim sndByte() As Byte = HexToByte(sTmp, k)
                                If k < 1 Then
                                    MsgBox("送信データに不正な文字 [ " & sTmp & " ] があります。", MsgBoxStyle.Information, "メッセージ")
                                    tcp.Close()
                                    Exit Sub
                                End If
                                .Write(sndByte, 0, sndByte.Length)
                                If iLog < iLogMax Then
                                    iLog = iLog + 1
                                    sLog(0, iLog) = Format(Now, "yyyy/MM/dd HH:mm:ss.fff") : sLog(1, iLog) = "Send" : sLog(2, iLog) = ByteToHex(sndByte)
                                    Label4.Text = "データ件数" & vbCrLf & iLog & "件"
                                End If
                                Exit Do
                            ElseIf Not tcp.Client.Poll(1000000, SelectMode.SelectRead) Or tcp.Available = 0 Then
                                ' 1秒間受信が無いか、受信前に切断された
                                Exit Do
                            End If
                        End If
                    Loop
                End With
                tcp.Close()
            End If
        End With

    End Sub
    ''' <summary>
    ''' TextBox122 keeps the hex form while TextBox121 toggles between it and the HexToStr4
    ''' rendering. Hex text always starts with "[", so that first character decides which way to
    ''' switch.
    ''' </summary>
    Private Sub TextBox121_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox121.DoubleClick
        If Mid(TextBox121.Text, 1, 1) = "[" Then
            TextBox121.Text = HexToStr4(TextBox122.Text)
        Else
            TextBox121.Text = TextBox122.Text
        End If
    End Sub

    ''' <summary>
    ''' Client send. It validates and converts TextBox111, copies the port and IP into the shared
    ''' fields that SoketCom reads, and calls DoEvents so the status label paints before the
    ''' blocking network call. It then shows the reply and logs the send and the reply, each only
    ''' while the log has room.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' 送信
        Dim sTmp As String
        Dim bytSendBuffer() As Byte
        Dim bytRecvTmp() As Byte
        Dim bytRecv(1) As Byte
        Dim iByte As Integer
        Dim iRecv As Integer
        Dim i As Integer
        Dim j As Integer

        sTmp = TextBox111.Text
        If sTmp = "" Then
            MsgBox("送信データがありません。", MsgBoxStyle.Information, "メッセージ")
            Exit Sub
        End If
        bytSendBuffer = HexToByte(sTmp, iByte)
        If iByte < 1 Then
            MsgBox("送信データに不正な文字 [ " & sTmp & " ] があります。", MsgBoxStyle.Information, "メッセージ")
            Exit Sub
        End If
        ' A non-numeric port string makes this conversion throw; the protocol screen validates the
        ' port only when it is saved.
        iPC_Port = TextBox212.Text * 1
        sPC_IP = TextBox213.Text

        LabelErrorDisp.Text = "送信中です。"
        LabelErrorDisp.ForeColor = Color.Blue
        LabelErrorDisp.Visible = True
        LabelErrorDisp2.Visible = False
        System.Windows.Forms.Application.DoEvents()       '再描画

        Try
            bytRecvTmp = SoketCom(sender, e, bytSendBuffer, iRecv)
            ' Scans down from the top of the buffer to the first index below iRecv, then copies
            ' indexes 0..i. For iRecv = 3 that is i = 2 and three bytes.
            For i = bytRecvTmp.Length - 1 To 0 Step -1
                If i < iRecv Then
                    ReDim bytRecv(i)
                    For j = 0 To i
                        bytRecv(j) = bytRecvTmp(j)
                    Next
                    Exit For
                End If
            Next
            TextBox121.Text = ByteToHex(bytRecv)
            TextBox122.Text = ByteToHex(bytRecv)
            If iLog < iLogMax Then
                iLog = iLog + 1
                sLog(0, iLog) = Format(Now, "yyyy/MM/dd HH:mm:ss.fff") : sLog(1, iLog) = "Send" : sLog(2, iLog) = ByteToHex(bytSendBuffer)
                Label4.Text = "データ件数" & vbCrLf & iLog & "件"
            End If
            If iLog < iLogMax Then
                iLog = iLog + 1
                sLog(0, iLog) = Format(Now, "yyyy/MM/dd HH:mm:ss.fff") : sLog(1, iLog) = "Rece" : sLog(2, iLog) = ByteToHex(bytRecv)
                Label4.Text = "データ件数" & vbCrLf & iLog & "件"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "メッセージ")
        End Try

        LabelErrorDisp.Visible = False

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' 終了
        Me.Close()

    End Sub
    ''' <summary>
    ''' Snapshot of mode, port and IP in slots 1–3, taken when the protocol panel opens and restored
    ''' by Button212.
    ''' </summary>
    Private sPro(10) As String
    ''' <summary>
    ''' Set by Button2 immediately before each SoketCom call.
    ''' </summary>
    Private sPC_IP As String
    Private iPC_Port As Integer
    Private objNetStream As NetworkStream
    Private objTcpClient As TcpClient
    ''' <summary>
    ''' Replaced by a new listener on the TextBox212 port whenever DefaultScreen runs in server
    ''' mode. It is stopped in client mode and while a settings panel is open.
    ''' </summary>
    Private objTcpListener As TcpListener = New TcpListener(1280)


    ''' <summary>
    ''' Validates and saves mode, port and IP, then calls DefaultScreen. DefaultScreen decides
    ''' client or server from Label1.Text, which ComboBox211_SelectedIndexChanged keeps in step with
    ''' the combo box.
    ''' </summary>
    Private Sub Button211_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button211.Click
        ' プロトコル登録
        Dim aINI As New IniFile
        Dim sINI As String
        Dim sTmp As String

        sINI = sAppPath & "\" & sAppExe & ".ini"
        sTmp = ComboBox211.SelectedItem
        If sTmp = "クライアント" Or sTmp = "サーバ" Then
        Else
            sTmp = "クライアント"
        End If
        Call aINI.IniFileWrite("LAN", "Mode", sTmp, sINI)
        ComboBox211.SelectedItem = sTmp
        sTmp = TextBox212.Text
        If Port_Check(sTmp) = False Then
            MsgBox("ポート番号が正しくないため初期値に変更しました。", MsgBoxStyle.Information, sAppName)
            sTmp = "1280"
        End If
        Call aINI.IniFileWrite("LAN", "Port", sTmp, sINI)
        TextBox212.Text = sTmp
        ' The IP is written only in client mode, so switching to server leaves the last client IP
        ' in the INI file.
        If ComboBox211.SelectedItem = "クライアント" Then
            sTmp = TextBox213.Text
            If IP_Check(sTmp) = False Then
                MsgBox("送信先IPが正しくないため初期値に変更しました。", MsgBoxStyle.Information, sAppName)
                sTmp = "192.168.1.1"
            End If
            Call aINI.IniFileWrite("LAN", "IP", sTmp, sINI)
            TextBox213.Text = sTmp
        End If
        Call DefaultScreen()

    End Sub

    Private Sub Button212_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button212.Click
        ' プロトコルキャンセル
        ComboBox211.SelectedItem = sPro(1)
        TextBox212.Text = sPro(2)
        TextBox213.Text = sPro(3)
        Call DefaultScreen()

    End Sub

    ''' <summary>
    ''' Besides the label, this decides whether DefaultScreen starts or stops listening. Switching
    ''' to client reloads the IP from the INI file, not from what was typed before.
    ''' </summary>
    Private Sub ComboBox211_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox211.SelectedIndexChanged
        ' プロトコル選択変更
        If ComboBox211.SelectedItem = "クライアント" Then
            Label1.Text = "クライアント"
            Dim aINI As New IniFile
            Dim sINI As String, sTmp As String
            sINI = sAppPath & "\" & sAppExe & ".ini"
            sTmp = aINI.IniFileRead("LAN", "IP", "192.168.1.1", sINI)
            If IP_Check(sTmp) = False Then
                MsgBox("送信先IPが正しくないため初期値に変更しました。", MsgBoxStyle.Information, sAppName)
                sTmp = "192.168.1.1"
            End If
            TextBox213.Text = sTmp
            TextBox213.Enabled = True
        Else
            Label1.Text = "サーバ"
            TextBox213.Enabled = False
            TextBox213.Text = ""
        End If
    End Sub

    Private Sub Button221_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button221.Click
        ' モード登録
        Dim aINI As New IniFile
        Dim sINI As String
        Dim sTmp As String

        sINI = sAppPath & "\" & sAppExe & ".ini"
        sTmp = ""
        ' If neither button is checked, "" is stored, and the next load falls back to client mode.
        If RadioButton1.Checked Then sTmp = RadioButton1.Text
        If RadioButton2.Checked Then sTmp = RadioButton2.Text
        Call aINI.IniFileWrite("LAN", "Mode", sTmp, sINI)
        Call DefaultScreen()
    End Sub

    Private Sub Button222_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button222.Click
        ' モードキャンセル
        Dim aINI As New IniFile
        Dim sINI As String
        Dim sTmp As String

        sINI = sAppPath & "\" & sAppExe & ".ini"
        sTmp = ""
        ' Reverts the radio buttons to the stored mode, falling back to client when the stored
        ' value is neither option.
        sTmp = aINI.IniFileRead("LAN", "Mode", "クライアント", sINI)
        If sTmp = "クライアント" Or sTmp = "サーバ" Then
        Else
            sTmp = "クライアント"
        End If
        If sTmp = RadioButton1.Text Then RadioButton1.Checked = True
        If sTmp = RadioButton2.Text Then RadioButton2.Checked = True
        Call DefaultScreen()
    End Sub
    ''' <summary>
    ''' Sends the registration form to the web service and stores TextBoxReg (the octal value
    ''' computed at load) in the registry when the reply contains "_OK&lt;hr&gt;", so the next load
    ''' matches and opens the main screen. On failure the registration subkey is deleted and the
    ''' buttons are enabled again.
    ''' </summary>
    Private Sub Button311_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button311.Click
        ' 登録送信
        If TextBox316.Text = "" Or InStr(TextBox316.Text, "@") = 0 Then
            MsgBox("emailが入力されていません。", MsgBoxStyle.Information, sAppName)
            Exit Sub
        End If

        Button311.Enabled = False
        Button312.Enabled = False
        LabelErrorDisp.Text = "インターネットに接続中です！" : LabelErrorDisp.ForeColor = Color.Red : LabelErrorDisp.Visible = True
        LabelErrorDisp2.Visible = False
        System.Windows.Forms.Application.DoEvents()       '再描画

        Dim sHTTP As String
        Dim sURL As String
        Dim sPath As String
        Dim sRequest As String
        Dim sResponse As String

        sURL = "apps.example"
        sPath = "/renretix.php"

        sRequest = "s0=" & sAppExe & "&s1=" & sAppVersion & "&s2=" & TextBoxSV.Text & "&s4=" & TextBox316.Text & "&s5=" & TextBox311.Text & "&s6=" & TextBox312.Text & "&s7=" & TextBox313.Text & "&s8=" & TextBox314.Text & "&s9=" & TextBox315.Text & "&s10=" & iAppCost & vbCrLf

        ' Code page 932 is Shift-JIS, the same encoding Http_Get uses for the body, so
        ' Content-Length matches the bytes sent, including the body's trailing CRLF.
        sHTTP = "POST " & sPath & " HTTP/1.1" & vbCrLf & _
            "Host: " & sURL & vbCrLf & _
            "Content-Type: application/x-www-form-urlencoded" & vbCrLf & _
            "Content-Length: " & System.Text.Encoding.GetEncoding(932).GetByteCount(sRequest) & vbCrLf & vbCrLf & _
            sRequest

        sResponse = Http_Get(sURL, sPath, sHTTP)
        LabelErrorDisp.Visible = False
        If InStr(sResponse, "_OK<hr>") <> 0 Then
            Call Reg_Put("SoftWare\" & "RenreTix\" & sAppExe, Replace(sAppVersion, "Ver ", "", 1, -1, CompareMethod.Binary), TextBoxReg.Text)
            MsgBox("登録できました。", MsgBoxStyle.Information, sAppName)
            Call DefaultScreen()
        Else
            MsgBox("登録できませんでした。", MsgBoxStyle.Information, sAppName)
            Call Reg_Del("SoftWare\" & "RenreTix\" & sAppExe)
            Button311.Enabled = True
            Button312.Enabled = True
        End If
    End Sub

    Private Sub Button312_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button312.Click
        ' 登録キャンセル
        Me.Close()
    End Sub

    ''' <summary>
    ''' Brings back the main layout. Client mode puts the send box on top, shows Button2, and stops
    ''' the listener and the timer. Server mode swaps the boxes, hides Button2, creates and starts a
    ''' listener on the TextBox212 port (for "1280", any local address on port 1280) and enables the
    ''' polling timer.
    ''' </summary>
    Private Sub DefaultScreen()
        ' デフォルト画面に戻す
        If Label1.Text = "クライアント" Then
            GroupBox11.Top = 50 : GroupBox12.Top = 150 : Button2.Visible = True
            objTcpListener.Stop()
            Timer1.Enabled = False
        Else
            GroupBox11.Top = 150 : GroupBox12.Top = 50 : Button2.Visible = False
            Dim iTemp As Integer
            iTemp = TextBox212.Text * 1
            objTcpListener = New TcpListener(iTemp)
            'リスニングを開始する
            objTcpListener.Start()
            Timer1.Enabled = True
        End If
        GroupBox11.Visible = True : GroupBox12.Visible = True : GroupBox21.Visible = False : GroupBox22.Visible = False : GroupBox31.Visible = False : LabelErrorDisp.Visible = False : LabelErrorDisp2.Visible = False : LabelErrorDisp2.Top = 250
        Label1.Visible = True : Button3.Visible = True : Label4.Visible = True
        ' Restores the main size and the position saved at load.
        Me.Width = 800 : Me.Height = 350 : Me.Left = iAppLeft : Me.Top = iAppTop : MenuStrip1.Enabled = True

    End Sub

    ''' <summary>
    ''' Writes the log to a text file named after the first entry's timestamp with the "/", space
    ''' and ":" separators removed, giving yyyyMMddHHmmss.txt. The first entry is written as raw hex
    ''' without its time, and later entries as "time=direction text" through HexToStr3. Everything
    ''' goes in as one INI value under section LOG, keyed by the first timestamp.
    ''' </summary>
    Private Sub SToolStripMenuItem_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SToolStripMenuItem_Save.Click
        ' データ保存
        If iLog = 0 Then
            MsgBox("保存するデータがありません。", MsgBoxStyle.Information, sAppName)
            Exit Sub
        End If
        Dim aINI As New IniFile
        Dim sINI As String
        Dim iFile As Integer                    ' ファイルの値
        Dim i As Integer
        Dim sTmp As String

        sINI = sAppPath & "\" & Replace(Replace(Replace(Mid(sLog(0, 1), 1, 19), "/", "", 1, -1, CompareMethod.Binary), " ", "", 1, -1, CompareMethod.Binary), ":", "", 1, -1, CompareMethod.Binary) & ".txt"
        iFile = FreeFile()                      ' フリーファイル番号の取得 
        ' OpenMode.Output truncates an existing file, so saving twice for the same first entry
        ' starts from an empty file.
        FileOpen(iFile, sINI, OpenMode.Output)
        FileClose(iFile)
        sTmp = sLog(1, 1) & " " & sLog(2, 1) & vbCrLf
        For i = 2 To iLog
            sTmp = sTmp & sLog(0, i) & "=" & sLog(1, i) & " " & HexToStr3(sLog(2, i)) & vbCrLf
        Next
        Call aINI.IniFileWrite("LOG", sLog(0, 1), sTmp, sINI)
        MsgBox("データを保存しました。ファイル名　" & sINI, MsgBoxStyle.Information, sAppName)


    End Sub


    Private Sub ToolStripMenuItem_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_End.Click
        ' 終了
        Me.Close()
    End Sub


    ''' <summary>
    ''' Stops listening while the panel is open so a new port can take effect when DefaultScreen
    ''' runs again, and snapshots the current values for Cancel.
    ''' </summary>
    Private Sub ToolStripMenuItem_Protocol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Protocol.Click
        ' プロトコルの選択
        objTcpListener.Stop()
        Timer1.Enabled = False
        GroupBox11.Visible = False : GroupBox12.Visible = False : GroupBox21.Visible = True : GroupBox22.Visible = False : GroupBox31.Visible = False
        GroupBox21.Left = 30 : GroupBox21.Top = 50
        Label1.Visible = False : Button2.Visible = False : Button3.Visible = False : Label4.Visible = False
        Me.Width = 400 : Me.Height = 300 : Me.Left = iAppLeft + 200 : MenuStrip1.Enabled = False
        LabelErrorDisp.Visible = False : LabelErrorDisp2.Visible = False

        sPro(1) = ComboBox211.SelectedItem
        sPro(2) = TextBox212.Text
        sPro(3) = TextBox213.Text
    End Sub

    ''' <summary>
    ''' Mirrors the protocol panel for GroupBox22, without taking a snapshot.
    ''' </summary>
    Private Sub ToolStripMenuItem_Mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Mode.Click
        ' モード選択
        objTcpListener.Stop()
        Timer1.Enabled = False
        GroupBox11.Visible = False : GroupBox12.Visible = False : GroupBox21.Visible = False : GroupBox22.Visible = True : GroupBox31.Visible = False
        GroupBox22.Left = 30 : GroupBox22.Top = 50
        Label1.Visible = False : Button2.Visible = False : Button3.Visible = False : Label4.Visible = False
        Me.Width = 400 : Me.Height = 300 : Me.Left = iAppLeft + 200 : MenuStrip1.Enabled = False
        LabelErrorDisp.Visible = False : LabelErrorDisp2.Visible = False
    End Sub

    Private Sub ToolStripMenuItem_Want_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Want.Click
        ' あったらいいな機能
        Dim sTo As String = "information@apps.example"

        Dim sSubject As String = "あったらいいな機能"

        ' "%0D%0A" is the URL-encoded line break that mailto bodies require.
        Dim sBody As String = _
        "--------------------------------------------------%0D%0A" & _
        "追加・変更して欲しい内容、ご希望の金額と納期をご記%0D%0A" & _
        "入の上、サンプル工房宛にメールをお送り下さい。%0D%0A" & _
        "ご希望内容はすぐに検討し、メールでご連絡致します。%0D%0A" & _
        "--------------------------------------------------%0D%0A" & _
        "アプリ名：" & sAppName & " <" & sAppVersion & ">%0D%0A" & _
        "ご希望内容：%0D%0A%0D%0A" & _
        "ご希望金額：     ～     円%0D%0A" & _
        "ご希望納期：yyyy/mm/dd ～ yyyy/mm/dd%0D%0A" & _
        "ご連絡事項：%0D%0A%0D%0A" & _
        "--------------------------------------------------%0D%0A"

        ' Hands the mailto URI to the shell, which opens the default mail client.
        Process.Start(String.Format("mailto:{0}?subject={1}&body={2}", sTo, sSubject, sBody))

    End Sub

    Private Sub ToolStripMenuItem_Doc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Doc.Click
        ' 操作説明
        Process.Start("http://www.apps.example/")
    End Sub

    Private Sub ToolStripMenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click
        ' バージョン情報
        Dim tmp1 As String = New String(ChrW(&H3000), 2)
        Dim tmp2 As String = New String(ChrW(&H3000), 5)

        MsgBox(vbCrLf & tmp1 & sAppName & vbCrLf & vbCrLf & tmp1 & sAppExe & vbCrLf & _
        tmp1 & sAppVersion & vbCrLf & vbCrLf & tmp1 & sAppCopyright & _
        tmp2 & vbCrLf, MsgBoxStyle.Information, sAppName & " のバージョン情報")

    End Sub

    ''' <summary>
    ''' Deletes this application's registry subkey, deletes the shared parent too when it has no
    ''' subkeys left, and ends the process with End after stopping the timer.
    ''' </summary>
    Private Sub ToolStripMenuItem_Uninst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Uninst.Click
        ' アンインストール
        If MsgBox(sAppName & " で使用しているレジストリを削除します。", _
           MsgBoxStyle.OkCancel + MsgBoxStyle.Information, sAppName & " のアンインストール") = MsgBoxResult.Ok Then
            Reg_Del("SoftWare\" & "RenreTix\" & sAppExe)
            If Reg_SubCount("SoftWare\" & "RenreTix") = 0 Then
                Reg_Del("SoftWare\" & "RenreTix")
            End If
            MsgBox("レジストリを削除しました。" & vbCrLf & vbCrLf & _
                "ＯＫボタンをクリックした後、" & sAppPath & "\" & sAppExe & ".exe を削除して下さい。", _
                MsgBoxStyle.Information, sAppName & " のアンインストール")
            Timer1.Enabled = False
            End
        End If
    End Sub

    Private Sub ErrorLogWrite(ByVal sErrorData As String)

        ' ログファイル書込処理
        Dim aINI As New IniFile
        Dim sINI As String
        Dim iFile As Integer
        Dim sDay As String

        sDay = Format(Now, "yyyyMMdd")
        ' One log file per day, for example err + yyyyMMdd + .log, in the application folder.
        sINI = sAppPath & "\err" & sDay & ".log"

        iFile = FreeFile()                      ' フリーファイル番号の取得 
        If System.IO.File.Exists(sINI) = False Then
            FileOpen(iFile, sINI, OpenMode.Output)
            FileClose(iFile)
        End If
        ' Each error is stored under section ERROR, keyed by a timestamp to the second.
        Call aINI.IniFileWrite("ERROR", Format(Now, "yyyy/MM/dd HH:mm:ss"), sErrorData, sINI)

    End Sub

End Class

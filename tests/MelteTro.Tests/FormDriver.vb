' テスト用: MelteTro.ini を用意して Form1 を開き、表示される MsgBox に答える
Public Class FormDriver
    Implements IDisposable

    ''' <summary>
    ''' The INI file is placed beside Form1's assembly, where the form is run from in these tests.
    ''' </summary>
    Public Shared ReadOnly AppPath As String = IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Public Shared ReadOnly IniPath As String = IO.Path.Combine(AppPath, "MelteTro.ini")

    Public ReadOnly Form As Form1
    Public ReadOnly Messages As New List(Of String)               ' 表示された MsgBox の本文
    Public ReadOnly Answers As New Queue(Of DialogResult)         ' MsgBox への答え（無ければ OK）
    ''' <summary>
    ''' The timer fires every 50 ms while a dialog stays open. This set makes each dialog count once
    ''' in Messages and take only one answer.
    ''' </summary>
    Private ReadOnly oAnswered As New HashSet(Of Form)
    ''' <summary>
    ''' The Tick event runs on the UI thread inside the modal dialog's message loop, which lets
    ''' tests get past a blocking MsgBox.
    ''' </summary>
    Private ReadOnly oTimer As New Timer With {.Interval = 50}

    ' sIni: MelteTro.ini の中身（Nothing なら 127.0.0.1 のクライアント、"" ならファイル無し）
    ' bBehind: 登録チェックの後、Form1 自身の DefaultScreen でメイン画面にする
    Public Sub New(Optional ByVal sIni As String = Nothing, Optional ByVal bBehind As Boolean = True)
        If sIni Is Nothing Then sIni = Lan("クライアント", FreePort(), "127.0.0.1")
        IO.File.Delete(IniPath)
        ' Deleting first means an empty sIni leaves no file, which the form treats as a fresh
        ' start.
        If sIni <> "" Then IO.File.WriteAllText(IniPath, sIni, Encoding.GetEncoding("shift_jis"))
        AddHandler oTimer.Tick, AddressOf Answer
        ' The timer starts before Form1 is created, so dialogs raised while the form loads and
        ' shows are answered too.
        oTimer.Start()
        Form = New Form1
        Form.Show()
        If bBehind Then
            Run("DefaultScreen")
            ' Start-up messages are dropped, so tests see only what their own actions produced.
            Messages.Clear()
        End If
    End Sub

    Public Shared Function Lan(ByVal sMode As String, ByVal iPort As Integer, ByVal sIP As String) As String
        Return "[LAN]" & vbCrLf & "Mode=" & sMode & vbCrLf & "Port=" & iPort & vbCrLf & "IP=" & sIP & vbCrLf
    End Function

    Public Shared Function FreePort() As Integer
        Dim oListener As New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        ' The port is free when read but not reserved once the listener stops.
        FreePort = CType(oListener.LocalEndpoint, IPEndPoint).Port
        oListener.Stop()
    End Function

    ' Form1 の Private なメソッドを呼ぶ
    Public Sub Run(ByVal sName As String)
        Form.GetType().GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, Nothing)
    End Sub

    ' 条件が満たされるまでメッセージを処理する
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal iMs As Integer = 5000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until cond() OrElse sw.ElapsedMilliseconds > iMs
            ' DoEvents lets queued UI work run, such as updates from socket callbacks. After the
            ' timeout the final value of cond is returned.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return cond()
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim fText As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' Only forms with a private msgbox_text field are treated as the app's message boxes.
            ' Setting DialogResult closes such a modal form.
            If fText IsNot Nothing AndAlso oAnswered.Add(f) Then
                Messages.Add(CStr(fText.GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A test that closes the form has already disposed it.
        If Not Form.IsDisposed Then Form.Dispose()
        oTimer.Dispose()
    End Sub

End Class

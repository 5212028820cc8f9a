''' <summary>
''' Checks how the LAN section of MelteTro.ini is read at start-up and written from the settings
''' screen. An invalid port or IP is replaced by its default, with a message. Cancel restores the
''' values shown before editing. A separate test covers IniFile directly: a key is replaced or added
''' only within its own section, and other lines are kept.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub Start_ReadsLanSettings_AndReplacesABadPortWithTheDefault()
        ' 70000 is above the largest TCP port, so the default 1280 is used.
        Using d As New FormDriver(FormDriver.Lan("クライアント", 70000, "127.0.0.1"), bBehind:=False)
            ' With bBehind false the start-up messages are kept, and the port warning comes first.
            Assert.Equal("ポート番号が正しくないため初期値に変更しました。", d.Messages.First())
            Assert.Equal("1280", d.Form.TextBox212.Text)
            Assert.Equal("127.0.0.1", d.Form.TextBox213.Text)
            Assert.Equal("クライアント", d.Form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Register_WritesTheLanSection_AndStartsTheServerModeThatTheNextStartReads()
        Dim iPort As Integer = FormDriver.FreePort()
        Using d As New FormDriver()
            d.Form.ToolStripMenuItem_Protocol.PerformClick()
            Assert.True(d.Form.GroupBox21.Visible)
            d.Form.ComboBox211.SelectedItem = "サーバ"
            d.Form.TextBox212.Text = CStr(iPort)
            ' Registering writes the LAN section and switches the form into server mode at once.
            d.Form.Button211.PerformClick()

            Dim aINI As New IniFile
            Assert.Equal("サーバ", aINI.IniFileRead("LAN", "Mode", "", FormDriver.IniPath))
            Assert.Equal(CStr(iPort), aINI.IniFileRead("LAN", "Port", "", FormDriver.IniPath))
            Assert.True(d.Form.GroupBox12.Visible)
            Assert.False(d.Form.Button2.Visible)
            Using oClient As New TcpClient
                ' A successful connect proves the form is already listening on the new port.
                oClient.Connect("127.0.0.1", iPort)
            End Using
            d.Form.ToolStripMenuItem_Protocol.PerformClick()
        End Using

        ' A second form started from the written file must come up in server mode.
        Using d As New FormDriver(IO.File.ReadAllText(FormDriver.IniPath, Encoding.GetEncoding("shift_jis")), bBehind:=False)
            Assert.Equal("サーバ", d.Form.Label1.Text)
            Assert.False(d.Form.TextBox213.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Register_ReplacesABadPortAndIpWithTheDefaults()
        Using d As New FormDriver()
            d.Form.ToolStripMenuItem_Protocol.PerformClick()
            d.Form.TextBox212.Text = "12a"
            d.Form.TextBox213.Text = "127.0.0"
            d.Form.Button211.PerformClick()

            ' Exactly these two messages appear, in this order, and nothing else is shown.
            Assert.Equal({"ポート番号が正しくないため初期値に変更しました。", "送信先IPが正しくないため初期値に変更しました。"}, d.Messages)
            Dim aINI As New IniFile
            Assert.Equal("1280", aINI.IniFileRead("LAN", "Port", "", FormDriver.IniPath))
            Assert.Equal("192.168.1.1", aINI.IniFileRead("LAN", "IP", "", FormDriver.IniPath))
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_RestoresTheShownValues_AndTheClientModeReadsTheIpBackFromTheFile()
        Using d As New FormDriver(FormDriver.Lan("クライアント", 1281, "127.0.0.1"))
            d.Form.ToolStripMenuItem_Protocol.PerformClick()
            d.Form.ComboBox211.SelectedItem = "サーバ"
            Assert.Equal("", d.Form.TextBox213.Text)
            d.Form.ComboBox211.SelectedItem = "クライアント"
            Assert.Equal("127.0.0.1", d.Form.TextBox213.Text)

            d.Form.TextBox212.Text = "2000"
            ' Cancel drops the edited 2000 and returns to the main screen.
            d.Form.Button212.PerformClick()
            Assert.Equal("1281", d.Form.TextBox212.Text)
            Assert.True(d.Form.GroupBox11.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub IniFile_WriteReplacesOrAddsTheKeyInItsOwnSection_AndKeepsTheRest()
        Dim sFile As String = IO.Path.Combine(FormDriver.AppPath, "test.ini")
        IO.File.WriteAllText(sFile, "[LOG]" & vbCrLf & "Port=1" & vbCrLf & vbCrLf & "[LAN]" & vbCrLf & "Port = 2" & vbCrLf)
        Dim aINI As New IniFile
        ' Matching ignores case, so "Port = 2" in [LAN] is replaced while Port in [LOG] stays 1.
        aINI.IniFileWrite("lan", "port", "3", sFile)
        aINI.IniFileWrite("LOG", "Mode", "サーバ", sFile)
        ' [ERROR] does not exist yet, so it is appended at the end. The CRLF in the value turns
        ' "c=d" into a key line of its own.
        aINI.IniFileWrite("ERROR", "a", "b" & vbCrLf & "c=d", sFile)

        Assert.Equal("1", aINI.IniFileRead("LOG", "Port", "x", sFile))
        Assert.Equal("3", aINI.IniFileRead("LAN", "Port", "x", sFile))
        Assert.Equal("サーバ", aINI.IniFileRead("LOG", "Mode", "x", sFile))
        Assert.Equal("d", aINI.IniFileRead("ERROR", "c", "x", sFile))
        Assert.Equal("x", aINI.IniFileRead("LAN", "Mode", "x", sFile))
        ' A file that does not exist reads as empty, so the default comes back.
        Assert.Equal("x", aINI.IniFileRead("LAN", "Port", "x", sFile & ".none"))
    End Sub

End Class

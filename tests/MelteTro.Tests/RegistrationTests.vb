''' <summary>
''' Checks the registration screen that appears when the form starts without bBehind. A fresh start
''' must show the key derived from this machine's MAC address. A send without a valid email must be
''' rejected, and the refusal from the RegServer stub must leave the key out of the registry.
''' </summary>
Public Class RegistrationTests

    Private Const sKeyPath As String = "SoftWare\RenreTix\MelteTro"

    <Fact>
    Public Sub FreshStart_ShowsRegistrationScreenWithKeyFromThisMachinesMac()
        Using d As New FormDriver(sIni:="", bBehind:=False)
            ' Takes the first non-loopback adapter with an address, the same choice as the
            ' Management stub. Example: MAC 00-00-00-00-00-01 gives 1 + 23564 = 23565, which is
            ' 56015 in octal.
            Dim bMac() As Byte = NetworkInterface.GetAllNetworkInterfaces().
                Where(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback).
                Select(Function(n) n.GetPhysicalAddress().GetAddressBytes()).First(Function(b) b.Length > 0)
            ' アプリ番号 "1" & "0100" = 10100 の 8 進表記 23564 を MAC に足した値の 8 進表記
            Dim sKey As String = Convert.ToString(Convert.ToInt64(BitConverter.ToString(bMac).Replace("-", ""), 16) + 23564, 8)

            Assert.Equal("アプリケーションの登録を行います。" & vbCrLf & vbCrLf & "登録後は、無料でお使い頂けます。" & vbCrLf, d.Messages.Single())
            Assert.True(d.Form.GroupBox31.Visible)
            Assert.False(d.Form.GroupBox11.Visible)
            Assert.False(d.Form.MenuStrip1.Enabled)
            Assert.Equal(sKey, d.Form.TextBoxReg.Text)
            ' The form creates the INI file even though the test started without one.
            Assert.True(IO.File.Exists(FormDriver.IniPath))
            ' The registry key must not exist until a registration has succeeded.
            Assert.Null(Registry.CurrentUser.OpenSubKey(sKeyPath))
        End Using
    End Sub

    <Fact>
    Public Sub Send_WithoutEmailAsksForIt_AndTheServerRefusesWithoutStoringTheKey()
        Using d As New FormDriver(bBehind:=False)
            d.Form.TextBox316.Text = "user.example.jp"
            ' An address without "@" is refused before anything is sent.
            d.Form.Button311.PerformClick()
            Assert.Equal("emailが入力されていません。", d.Messages.Last())

            d.Form.TextBox316.Text = "user@example.jp"
            d.Form.Button311.PerformClick()
            ' The RegServer stub answers _NG, so registration fails. Both buttons are enabled
            ' again and the screen stays open.
            Assert.Equal("登録できませんでした。", d.Messages.Last())
            Assert.Null(Registry.CurrentUser.OpenSubKey(sKeyPath))
            Assert.True(d.Form.Button311.Enabled)
            Assert.True(d.Form.Button312.Enabled)
            Assert.True(d.Form.GroupBox31.Visible)
        End Using
    End Sub

End Class

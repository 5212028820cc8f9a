''' <summary>
''' Checks that every way of closing the form asks "終了します。" first and stays open on Cancel. It also
''' checks the About box text. Answers queued on FormDriver decide each dialog's result, and OK is
''' used when none is queued.
''' </summary>
Public Class ScreenTests

    <Fact>
    Public Sub Closing_AsksFirst_CancelKeepsTheWindowOpenAndOkClosesIt()
        Using d As New FormDriver(bBehind:=False)
            d.Answers.Enqueue(DialogResult.Cancel)
            d.Form.Button312.PerformClick()
            Assert.Equal("終了します。", d.Messages.Last())
            Assert.True(d.Form.Visible)

            d.Run("DefaultScreen")
            d.Answers.Enqueue(DialogResult.Cancel)
            d.Form.Button3.PerformClick()
            ' Messages were not cleared, so the registration notice comes first and is skipped.
            Assert.Equal({"終了します。", "終了します。"}, d.Messages.Skip(1))
            Assert.True(d.Form.Visible)

            ' No answer is queued, so the dialog gets OK and the form closes and is disposed.
            d.Form.ToolStripMenuItem_End.PerformClick()
            Assert.Equal("終了します。", d.Messages.Last())
            Assert.True(d.Form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsTheNameExeVersionAndCopyright()
        Using d As New FormDriver()
            d.Form.ToolStripMenuItem_About.PerformClick()
            Dim sText As String = d.Messages.Single()
            Assert.Contains("ソケット通信(LAN)", sText)
            Assert.Contains("MelteTro", sText)
            Assert.Contains("Ver 1.00", sText)
            Assert.Contains("Copyright © 2012 Sample Kobo", sText)
        End Using
    End Sub

End Class

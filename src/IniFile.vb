''' <summary>
''' Reads and writes single keys of an INI text file stored in Shift_JIS. Every call reloads the
''' whole file, so nothing is cached between calls. IniFileFind serves both sides: reading takes the
''' trimmed text after the first "=" of the found line, and writing replaces that line or inserts at
''' the position IniFileFind reports, then rewrites the file. Section and key names match without
''' regard to case.
''' </summary>
Public Class IniFile
    ' .ini ファイル（[セクション] と キー=値 の行）の読み書き

    Public Function IniFileRead(ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String, ByVal sFile As String) As String
        ' キーの値の読込（無ければ初期値）
        Dim sLines As List(Of String) = IniFileLines(sFile)
        Dim iEnd As Integer
        Dim i As Integer = IniFileFind(sLines, sSection, sKey, iEnd)
        If i < 0 Then
            ' A missing file, section or key gives sDefault, but a key line with nothing after "="
            ' gives an empty string.
            IniFileRead = sDefault
        Else
            IniFileRead = Trim(Mid(sLines(i), InStr(sLines(i), "=") + 1))
        End If
    End Function

    Public Sub IniFileWrite(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String, ByVal sFile As String)
        ' キーの値の書込（無ければセクションとキーを追加）
        Dim sLines As List(Of String) = IniFileLines(sFile)
        Dim iEnd As Integer
        Dim i As Integer = IniFileFind(sLines, sSection, sKey, iEnd)
        If i >= 0 Then
            ' The line is rebuilt from the caller's spelling, so with sKey "port" a line "Port =
            ' 2" becomes "port=3".
            sLines(i) = sKey & "=" & sValue
        ElseIf iEnd >= 0 Then
            ' Example: with lines [LOG], Port=1, a blank line and [LAN], adding Mode to LOG gets
            ' iEnd 2, so the new line goes after Port=1 and before the blank line.
            sLines.Insert(iEnd, sKey & "=" & sValue)
        Else
            sLines.Add("[" & sSection & "]")
            sLines.Add(sKey & "=" & sValue)
        End If
        ' Each line is written back ending in CRLF, so a value containing CRLF becomes extra
        ' lines.
        System.IO.File.WriteAllText(sFile, Join(sLines.ToArray(), vbCrLf) & vbCrLf, System.Text.Encoding.GetEncoding("shift_jis"))
    End Sub

    Private Function IniFileLines(ByVal sFile As String) As List(Of String)
        ' ファイルの全行（無ければ空）
        IniFileLines = New List(Of String)
        If System.IO.File.Exists(sFile) Then
            IniFileLines.AddRange(System.IO.File.ReadAllLines(sFile, System.Text.Encoding.GetEncoding("shift_jis")))
        End If
    End Function

    Private Function IniFileFind(ByVal sLines As List(Of String), ByVal sSection As String, ByVal sKey As String, ByRef iEnd As Integer) As Integer
        ' キーの行番号（無ければ -1）、iEnd はセクションの最後の行の次（セクションが無ければ -1）
        Dim i As Integer
        Dim sLine As String
        Dim bSection As Boolean = False
        IniFileFind = -1
        iEnd = -1
        For i = 0 To sLines.Count - 1
            sLine = Trim(sLines(i))
            If Mid(sLine, 1, 1) = "[" And Microsoft.VisualBasic.Right(sLine, 1) = "]" Then
                bSection = (StrComp(Mid(sLine, 2, Len(sLine) - 2).Trim, sSection, CompareMethod.Text) = 0)
                If bSection And iEnd < 0 Then iEnd = i + 1
            ElseIf bSection And sLine <> "" Then
                If InStr(sLine, "=") > 0 AndAlso StrComp(Trim(Mid(sLine, 1, InStr(sLine, "=") - 1)), sKey, CompareMethod.Text) = 0 Then
                    IniFileFind = i
                    Exit Function
                End If
                ' Only non-blank lines move iEnd, so trailing blank lines of a section stay below
                ' inserted keys. A repeated header does not reset iEnd.
                iEnd = i + 1
            End If
        Next
    End Function

End Class

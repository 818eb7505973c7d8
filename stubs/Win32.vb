' Stand-in for the four Windows functions that mdlCapricorn declared from kernel32, shell32 and
' user32: Mono has no such entry points and can't pass Japanese text through a Declare. The
' INI files are read and written in the encoding of the program's own FileOpen/PrintLine.
Imports System.Diagnostics
Imports System.IO
Imports System.Text

Namespace Win32

    Public Module NativeMethods

        ''' <summary>Copies the key's value, or lpDefault where the file, section or key is missing,
        ''' into lpReturnedString: at most nSize - 1 characters, then Chr(0). Returns the count
        ''' copied.</summary>
        Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
            Dim value As String = If(lpDefault, "").TrimEnd()
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim at As Integer = FindKey(lines, lpAppName, lpKeyName, Nothing)
            If at >= 0 Then
                value = lines(at).Substring(lines(at).IndexOf("="c) + 1).Trim()
                If value.Length >= 2 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value(value.Length - 1) = value(0) Then
                    value = value.Substring(1, value.Length - 2)
                End If
            End If
            If nSize <= 0 Then Return 0
            If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
            Dim buffer As String = If(lpReturnedString, "")
            lpReturnedString = value & ChrW(0) & If(buffer.Length > value.Length + 1, buffer.Substring(value.Length + 1), "")
            Return value.Length
        End Function

        ''' <summary>Sets the key's value, creating the file, the section or the key as needed; a
        ''' Nothing value removes the key. Returns 0 when the file can't be written.</summary>
        Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
            Try
                Dim lines As List(Of String) = ReadLines(lpFileName)
                Dim sectionEnd As Integer
                Dim at As Integer = FindKey(lines, lpAppName, lpKeyName, sectionEnd)
                Dim line As String = lpKeyName & "=" & lpString
                If at >= 0 Then
                    If lpString Is Nothing Then lines.RemoveAt(at) Else lines(at) = line
                ElseIf lpString IsNot Nothing Then
                    If sectionEnd < 0 Then
                        lines.Add("[" & lpAppName & "]")
                        sectionEnd = lines.Count
                    End If
                    lines.Insert(sectionEnd, line)
                End If
                File.WriteAllLines(FilePath(lpFileName), lines.ToArray(), Encoding.Default)
                Return 1
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>Opens the file or URL with this machine's opener. Above 32 means it
        ''' started, as on Windows; 2 that the file is missing.</summary>
        Public Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
            If File.Exists(FilePath(lpFile)) Then lpFile = FilePath(lpFile)
            ' The opener is started whatever it is handed, so a missing file (not a URL) is told here.
            If Environment.OSVersion.Platform = PlatformID.Unix AndAlso Not lpFile.Contains(":") AndAlso Not File.Exists(lpFile) Then Return 2
            Try
                Dim info As New ProcessStartInfo(lpFile, If(lpParameters, "")) With {.UseShellExecute = True}
                ' Mono starts only programs itself; a document or URL goes to the desktop's opener.
                If Environment.OSVersion.Platform = PlatformID.Unix Then info = New ProcessStartInfo("xdg-open", """" & lpFile & """") With {.UseShellExecute = False}
                If Not String.IsNullOrEmpty(lpDirectory) Then info.WorkingDirectory = lpDirectory
                Process.Start(info)
                Return 42
            Catch ex As Exception
                Return 2
            End Try
        End Function

        ''' <summary>Puts a form of this program above all others (hWndInsertAfter -1) or back
        ''' (-2), and moves or sizes it unless wFlags has SWP_NOMOVE (2) or SWP_NOSIZE (1).</summary>
        Public Function SetWindowPos(ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
            Dim form As Form = TryCast(Control.FromHandle(New IntPtr(hwnd)), Form)
            If form Is Nothing Then Return 0
            If hWndInsertAfter = -1 Then form.TopMost = True
            If hWndInsertAfter = -2 Then form.TopMost = False
            If (wFlags And 2) = 0 Then form.Location = New System.Drawing.Point(X, Y)
            If (wFlags And 1) = 0 Then form.Size = New System.Drawing.Size(cx, cy)
            Return 1
        End Function

        ' A Windows path with backslashes, as this machine names it.
        Private Function FilePath(ByVal name As String) As String
            Return name.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Private Function ReadLines(ByVal name As String) As List(Of String)
            If String.IsNullOrEmpty(name) OrElse Not File.Exists(FilePath(name)) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(FilePath(name), Encoding.Default))
        End Function

        ' The line of the key in the section, or -1; sectionEnd is set to the line after the
        ' section's last entry, or -1 when there is no such section. Names ignore case.
        Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
            Dim inSection As Boolean = False
            sectionEnd = -1
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                    If inSection Then sectionEnd = i + 1
                ElseIf inSection AndAlso line.Length > 0 AndAlso Not line.StartsWith(";") Then
                    sectionEnd = i + 1
                    Dim eq As Integer = line.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
                End If
            Next
            Return -1
        End Function

    End Module

End Namespace

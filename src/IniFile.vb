Imports System.IO

''' <summary>
''' Reads and writes key=value lines of one section of KasaMiddle.ini beside the program.
''' </summary>
Public Module IniFile

    ''' <summary>
    ''' The file sits beside the program, whatever the working directory is.
    ''' </summary>
    Public IniPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "KasaMiddle.ini")

    Public Function ReadIniValue(section As String, key As String, Optional defaultValue As String = "") As String
        If Not File.Exists(IniPath) Then Return defaultValue
        Dim current As String = ""
        ' Section and key names are compared exactly and case-sensitively after trimming. The
        ' first matching key wins, and a repeated header of the same section keeps matching.
        For Each line As String In File.ReadAllLines(IniPath)
            Dim trimmed As String = line.Trim()
            If trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]") Then
                current = trimmed.Substring(1, trimmed.Length - 2)
            ElseIf current = section AndAlso trimmed.Contains("=") Then
                ' The line is split only at the first '=', so "Link=a=b" gives key "Link" and
                ' value "a=b".
                Dim parts() As String = trimmed.Split(New Char() {"="c}, 2)
                If parts(0).Trim() = key Then Return parts(1).Trim()
            End If
        Next
        Return defaultValue
    End Function

    Public Sub WriteIniValue(section As String, key As String, value As String)
        Dim lines As New List(Of String)
        ' A missing file starts as an empty list, so the section header and the key are both
        ' appended.
        If File.Exists(IniPath) Then lines.AddRange(File.ReadAllLines(IniPath))
        Dim current As String = ""
        Dim sectionEnd As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim trimmed As String = lines(i).Trim()
            If trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]") Then
                current = trimmed.Substring(1, trimmed.Length - 2)
            ElseIf current = section Then
                If trimmed.Contains("=") AndAlso trimmed.Split("="c)(0).Trim() = key Then
                    ' The existing line is replaced in place as key=value, dropping any spacing it
                    ' had.
                    lines(i) = key & "=" & value
                    File.WriteAllLines(IniPath, lines)
                    Return
                End If
            End If
            ' The header line itself counts, so in an empty section the new key goes right after
            ' the header. Otherwise it goes after the section's last line, blank lines included.
            If current = section Then sectionEnd = i
        Next
        If sectionEnd = -1 Then
            lines.Add("[" & section & "]")
            sectionEnd = lines.Count - 1
        End If
        lines.Insert(sectionEnd + 1, key & "=" & value)
        File.WriteAllLines(IniPath, lines)
    End Sub

End Module

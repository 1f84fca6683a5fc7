Imports System.Text.RegularExpressions

Public Module TextConversion

    ''' <summary>
    ''' Looks the whole text up in the entries of the language (the Language setting when none is
    ''' given) and returns the text itself where there is no entry.
    ''' </summary>
    Public Function Translate(text As String, Optional language As String = Nothing) As String
        Dim found As Dictionary(Of String, String) = Entries(If(language, AppSettings.Language))
        Dim translated As String = Nothing
        If found IsNot Nothing AndAlso text IsNot Nothing AndAlso found.TryGetValue(text, translated) Then Return translated
        Return text
    End Function

    Public Function ContainsCyrillicOrSerbian(text As String) As Boolean
        Return Regex.IsMatch(If(text, ""), "[\u0400-\u04FFčćšđžČĆŠĐŽ]")
    End Function

End Module

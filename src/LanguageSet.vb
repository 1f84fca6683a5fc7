Imports System.IO
Imports Newtonsoft.Json

''' <summary>
''' The entries of each language: "sr" is the program's own text, the others come from
''' Languages/{language}.json beside the program.
''' </summary>
Public Module LanguageSet

    Private ReadOnly Loaded As New Dictionary(Of String, Dictionary(Of String, String))

    Public Function Entries(language As String) As Dictionary(Of String, String)
        If String.IsNullOrEmpty(language) OrElse language = "sr" Then Return Nothing
        If Not Loaded.ContainsKey(language) Then
            Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages", language & ".json")
            Loaded(language) = If(IO.File.Exists(file),
                JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(IO.File.ReadAllText(file)),
                New Dictionary(Of String, String))
        End If
        Return Loaded(language)
    End Function

End Module

' PLACEHOLDER: only what the build needs; its issue completes it.
Public Class SifarShow
    Inherits Form
    Public Par As ManualniRacun
    Public Tarifs As List(Of String)
    Public FromMan As Boolean
End Class

' PLACEHOLDER: only what the build needs; its issue completes it.
Public Class ClientsShow
    Inherits Form
    Public FromMan As Boolean
    Public SelectedClient As Klijent
End Class

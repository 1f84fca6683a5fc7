''' <summary>
''' The start: loads the settings and runs the main window's default instance.
''' </summary>
Public Module Program

    Public Sub Main()
        Application.EnableVisualStyles()
        AppSettings.LoadSettings()
        Database.EnsureSchema()
        My.Forms.Main.ClientTableUpdated = True
        Application.Run(My.Forms.Main)
    End Sub

End Module

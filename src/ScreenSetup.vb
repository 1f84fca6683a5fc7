Public Module ScreenSetup

    ''' <summary>
    ''' Sizes the form to the given share of the screen's working area and centres it.
    ''' </summary>
    Public Sub Initialize(form As Form, widthShare As Decimal, heightShare As Decimal)
        Dim area As Rectangle = Screen.FromControl(form).WorkingArea
        form.StartPosition = FormStartPosition.Manual
        form.Size = New Size(CInt(area.Width * widthShare), CInt(area.Height * heightShare))
        form.Location = New Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
    End Sub

End Module

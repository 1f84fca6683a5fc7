Public Module TransMsgBox

    Public Class TransMessageBox
        ''' <summary>
        ''' A message box with its text and caption translated.
        ''' </summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(Translate(text), Translate(caption), buttons, icon)
        End Function
    End Class

End Module

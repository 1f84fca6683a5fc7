' Saves and restores an unissued manual invoice as a pipe-delimited .inv text file, and also
' handles payment-field edits, reference-document fields, client clearing and cashier-name
' persistence. The save and load buttons ask for confirmation, open a file dialog rooted at
' SavedInvoicesFolder and report success or a generic error. Saving walks the control tree
' recursively, writing one name|type|value line per TextBox, ComboBox, CheckBox or RadioButton. It
' then writes the grid rows between DGV_BEGIN and DGV_END. Loading reads that same layout back,
' finding each control by name anywhere in the tree.
Imports System.IO

Partial Public Class ManualniRacun
    Inherits Form

    ''' <summary>
    ''' Each payment text box below reruns IsValidSum on every change, so the check also sees partly
    ''' typed amounts.
    ''' </summary>
    Private Sub TxtGotovina_TextChanged(sender As Object, e As EventArgs) Handles TxtGotovina.TextChanged

        IsValidSum()
    End Sub

    Private Sub TxtVirman_TextChanged(sender As Object, e As EventArgs) Handles TxtVirman.TextChanged

        IsValidSum()
    End Sub

    Private Sub TxtVoucer_TextChanged(sender As Object, e As EventArgs) Handles TxtVoucer.TextChanged

        IsValidSum()
    End Sub

    Private Sub TxtDrugi_TextChanged(sender As Object, e As EventArgs) Handles TxtDrugi.TextChanged

        IsValidSum()
    End Sub

    Private Sub TxtKartica_TextChanged(sender As Object, e As EventArgs) Handles TxtKartica.TextChanged

        IsValidSum()
    End Sub

    Private Sub TxtCek_TextChanged(sender As Object, e As EventArgs) Handles TxtCek.TextChanged

        IsValidSum()
    End Sub

    Private Sub TxtInstant_TextChanged(sender As Object, e As EventArgs) Handles TxtInstant.TextChanged

        IsValidSum()
    End Sub

    Private Sub DatePickerAvailability()

        ' The reference date and number are enabled for a refund, or for a sale that is a copy or
        ' an advance; a sale with neither box checked takes the Else branch.
        If RBRefund.Checked Or (RBProdaja.Checked And (RBKopija.Checked Or CheckAvans.Checked)) Then

            DateTimePickerRefDocDt.CustomFormat = "dd/MM/yyyy HH:mm:ss"
            DateTimePickerRefDocDt.Enabled = True
            TxtRefDocBr.Enabled = True
        Else

            DateTimePickerRefDocDt.CustomFormat = " "
            DateTimePickerRefDocDt.Enabled = False
            TxtRefDocBr.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Entering the box or releasing the mouse in it both offer to clear the client.
    ''' </summary>
    Private Sub ClientTextBox_Enter(sender As Object, e As EventArgs) Handles ClientTextBox.Enter
        ClearClient()
    End Sub

    Private Sub ClientTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles ClientTextBox.MouseUp
        ClearClient()
    End Sub

    Private Sub ClearClient()

        ' Only a non-empty box asks; Yes clears both Main.CurrentClient and the text so they stay
        ' in step, while deselection happens in every case.
        If ClientTextBox.Text.Length > 0 Then
            If MessageBox.Show("Da li želite isprazniti polje klijenta?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Main.CurrentClient.ClearData()
                ClientTextBox.Clear()
            End If
        End If

        ClientTextBox.DeselectAll()
    End Sub

    Private Sub SaveNameIfPermanentlyStored()
        ' The name is written only when storing is switched on and the text differs from the
        ' stored value; the in-memory CashierName is updated too, so the next comparison sees the
        ' new name.
        If Main.CheckIfStringValueIsTrue(AppSettings.StoreCashierName, True) = True Then
            If TxtNazivRadnika.Text <> AppSettings.CashierName Then
                AppSettings.SetStringAppSetting("CashierName", TxtNazivRadnika.Text)
                AppSettings.CashierName = TxtNazivRadnika.Text
            End If
        End If
    End Sub

    ' Save Picture Button Click Event
    Private Sub SavePictureBox_Click(sender As Object, e As EventArgs) Handles SavePictureBox.Click
        ' Confirm with the user before saving
        Dim result As DialogResult = MessageBox.Show(
            Translate("Da li želite snimiti neizdati račun za kasniju upotrebu?"),
            Translate("Opcija snimanja"),
            MessageBoxButtons.YesNo,
            MessageBoxIcon.Question
        )
        If result <> DialogResult.Yes Then Return

        ' Show save dialog for user to choose file location
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "Invoice Save Files|*.inv"
        saveFileDialog.InitialDirectory = SavedInvoicesFolder
        ' The default name is the current day, month, year, then underscore, hours and minutes;
        ' the filter supplies the .inv extension.
        saveFileDialog.FileName = DateTime.Now.ToString("ddMMyyyy_HHmm")

        ' The bare Catch takes any exception from the dialog or from SaveFormState and shows one
        ' generic message.
        Try
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' Save form state to the file
                SaveFormState(saveFileDialog.FileName)
                MessageBox.Show(
                    Translate("Snimanje računa za kasniju upotrebu uspešan."),
                    Translate("Uspešno snimanje"),
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information
                )
            End If
        Catch
            ' Error handling
            MessageBox.Show(
                Translate("Greška tokom snimanja."),
                Translate("Greška"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Error
            )
        End Try
    End Sub

    ' Load Picture Button Click Event
    Private Sub LoadPictureBox_Click(sender As Object, e As EventArgs) Handles LoadPictureBox.Click
        ' Confirm with the user before loading
        Dim result As DialogResult = MessageBox.Show(
            Translate("Da li želite učitati ranije snimljeni račun?" & vbCrLf & vbCrLf &
                      "PAŽNJA! Učitavanje će prepisati trenutno ispunjene podatke!"),
            Translate("Učitavanje ranijeg računa"),
            MessageBoxButtons.YesNo,
            MessageBoxIcon.Question
        )
        If result <> DialogResult.Yes Then Return

        ' Show open file dialog for user to choose file
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.InitialDirectory = SavedInvoicesFolder
        openFileDialog.Filter = "Invoice Save Files|*.inv"

        Try
            ' A failure partway through a load leaves the grid already cleared.
            If openFileDialog.ShowDialog() = DialogResult.OK Then
                ' Load form state from the chosen file
                LoadFormState(openFileDialog.FileName)
                MessageBox.Show(
                    Translate("Učitavanje ranije snimljenog računa uspešan."),
                    Translate("Uspešno učitavanje"),
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information
                )
            End If
        Catch
            ' Error handling
            MessageBox.Show(
                Translate("Greška tokom učitavanja."),
                Translate("Greška"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Error
            )
        End Try
    End Sub

    ' Save the form state to a file
    Private Sub SaveFormState(fileName As String)
        ' A StreamWriter on a path replaces an existing file; Using closes and flushes it even
        ' when an exception escapes. Control lines come before the grid block.
        Using writer As New StreamWriter(fileName)

            ' Save controls and their values using a generic approach
            SaveControls(Controls, writer)

            ' Save DataGridView data
            writer.WriteLine("DGV_BEGIN")
            For Each row As DataGridViewRow In DataArtikla.Rows
                If Not row.IsNewRow Then
                    Dim rowData As New List(Of String)
                    For Each cell As DataGridViewCell In row.Cells
                        ' A null cell becomes an empty field, so cells "A", Nothing, 3 give the
                        ' line "A||3".
                        rowData.Add(cell.Value?.ToString())
                    Next
                    writer.WriteLine(String.Join("|", rowData))
                End If
            Next
            writer.WriteLine("DGV_END")

        End Using
    End Sub

    ' Save the state of all controls (with special logic for specific ones)
    Private Sub SaveControls(ctrls As Control.ControlCollection, writer As StreamWriter)
        For Each ctrl As Control In ctrls
            If ExcludedControls.Contains(ctrl.Name) Then
                ' Skip excluded controls
                Continue For
            End If

            ' Save the state of specific controls (TextBox, ComboBox, CheckBox, RadioButton, etc.)
            If TypeOf ctrl Is TextBox Then
                writer.WriteLine(ctrl.Name & "|TXT|" & ctrl.Text)
            End If
            If TypeOf ctrl Is ComboBox Then
                ' The index is stored rather than the text, so restoring depends on the combo
                ' holding the same items in the same order; no selection is saved as -1.
                writer.WriteLine(ctrl.Name & "|CMB|" & CStr(DirectCast(ctrl, ComboBox).SelectedIndex))
            End If
            If TypeOf ctrl Is CheckBox Then
                ' CStr of a Boolean gives "True" or "False", which Boolean.Parse reads back on
                ' load.
                writer.WriteLine(ctrl.Name & "|CHK|" & CStr(DirectCast(ctrl, CheckBox).Checked))
            End If
            If TypeOf ctrl Is RadioButton Then
                writer.WriteLine(ctrl.Name & "|RAD|" & CStr(DirectCast(ctrl, RadioButton).Checked))
            End If

            ' If control has children, save them recursively
            If ctrl.HasChildren Then SaveControls(ctrl.Controls, writer)

        Next
    End Sub

    ' Load the form state from a file
    Private Sub LoadFormState(fileName As String)
        Dim lines As String() = File.ReadAllLines(fileName)
        Dim readingDGV As Boolean = False

        ' The grid is emptied before reading, so the loaded rows replace the current ones rather
        ' than being added to them.
        DataArtikla.Rows.Clear()
        For Each line As String In lines
            If line = "DGV_BEGIN" Then
                readingDGV = True
            ElseIf line = "DGV_END" Then
                readingDGV = False

            ElseIf readingDGV Then
                Dim data As String() = line.Split("|"c)
                ' Each field fills one cell in column order, as a string.
                DataArtikla.Rows.Add(data)
            Else
                ' A line without at least three fields throws here, the caller shows its error
                ' message, and lines already applied stay applied. A text keeps any "|" it holds.
                Dim parts As String() = line.Split({"|"c}, 3)
                ' Find searches the whole tree and the first control with that name wins.
                Dim ctrl As Control = Me.Controls.Find(parts(0), True).FirstOrDefault()
                ' Saved names that no longer exist on the form are ignored.
                If ctrl Is Nothing Then Continue For ' Skip if control not found
                Dim ctrlType As String = parts(1)

                ' Handle loading for standard controls
                Select Case ctrlType
                    ' Setting Text on a payment box raises its TextChanged handler, so IsValidSum
                    ' runs while the file loads; any other type tag matches no Case and changes
                    ' nothing.
                    Case "TXT" : ctrl.Text = parts(2)
                    Case "CMB" : DirectCast(ctrl, ComboBox).SelectedIndex = Integer.Parse(parts(2))
                    Case "CHK" : DirectCast(ctrl, CheckBox).Checked = Boolean.Parse(parts(2))
                    Case "RAD" : DirectCast(ctrl, RadioButton).Checked = Boolean.Parse(parts(2))
                End Select
            End If
        Next
    End Sub
End Class

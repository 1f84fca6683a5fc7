<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ArtMod
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BarCodeLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.TxtBarkod = New System.Windows.Forms.TextBox()
        Me.TxtNaziv = New System.Windows.Forms.TextBox()
        Me.TxtJcena = New System.Windows.Forms.TextBox()
        Me.TxtKol = New System.Windows.Forms.TextBox()
        Me.TxtLabels = New System.Windows.Forms.TextBox()
        Me.ListLabels = New System.Windows.Forms.ListBox()
        Me.BtnDodajOzn = New System.Windows.Forms.Button()
        Me.BtnBrisiOzn = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BarCodeLabel
        '
        Me.BarCodeLabel.AutoSize = True
        Me.BarCodeLabel.Location = New System.Drawing.Point(12, 18)
        Me.BarCodeLabel.Name = "BarCodeLabel"
        Me.BarCodeLabel.Text = "Bar-kod:"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(12, 50)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Text = "Naziv artikla:"
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = True
        Me.PriceLabel.Location = New System.Drawing.Point(12, 82)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Text = "Jedinična cena:"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(12, 114)
        Me.QuantityLabel.Name = "QuantityLabel"
        Me.QuantityLabel.Text = "Količina:"
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Location = New System.Drawing.Point(12, 146)
        Me.TaxLabel.Name = "TaxLabel"
        Me.TaxLabel.Text = "Poreske oznake:"
        '
        'TxtBarkod
        '
        Me.TxtBarkod.ForeColor = System.Drawing.Color.Black
        Me.TxtBarkod.Location = New System.Drawing.Point(140, 15)
        Me.TxtBarkod.Name = "TxtBarkod"
        Me.TxtBarkod.Size = New System.Drawing.Size(260, 22)
        Me.TxtBarkod.TabIndex = 5
        '
        'TxtNaziv
        '
        Me.TxtNaziv.ForeColor = System.Drawing.Color.Black
        Me.TxtNaziv.Location = New System.Drawing.Point(140, 47)
        Me.TxtNaziv.Name = "TxtNaziv"
        Me.TxtNaziv.Size = New System.Drawing.Size(260, 22)
        Me.TxtNaziv.TabIndex = 6
        '
        'TxtJcena
        '
        Me.TxtJcena.ForeColor = System.Drawing.Color.Black
        Me.TxtJcena.Location = New System.Drawing.Point(140, 79)
        Me.TxtJcena.Name = "TxtJcena"
        Me.TxtJcena.Size = New System.Drawing.Size(120, 22)
        Me.TxtJcena.TabIndex = 7
        '
        'TxtKol
        '
        Me.TxtKol.ForeColor = System.Drawing.Color.Black
        Me.TxtKol.Location = New System.Drawing.Point(140, 111)
        Me.TxtKol.Name = "TxtKol"
        Me.TxtKol.Size = New System.Drawing.Size(120, 22)
        Me.TxtKol.TabIndex = 8
        '
        'TxtLabels
        '
        Me.TxtLabels.ForeColor = System.Drawing.Color.Black
        Me.TxtLabels.Location = New System.Drawing.Point(140, 143)
        Me.TxtLabels.Name = "TxtLabels"
        Me.TxtLabels.ReadOnly = True
        Me.TxtLabels.TabStop = False
        Me.TxtLabels.Size = New System.Drawing.Size(120, 22)
        Me.TxtLabels.TabIndex = 9
        '
        'ListLabels
        '
        Me.ListLabels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListLabels.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLabels.ItemHeight = 16
        Me.ListLabels.Location = New System.Drawing.Point(140, 175)
        Me.ListLabels.Name = "ListLabels"
        Me.ListLabels.Size = New System.Drawing.Size(120, 74)
        Me.ListLabels.TabIndex = 10
        '
        'BtnDodajOzn
        '
        Me.BtnDodajOzn.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnDodajOzn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDodajOzn.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDodajOzn.Location = New System.Drawing.Point(270, 175)
        Me.BtnDodajOzn.Name = "BtnDodajOzn"
        Me.BtnDodajOzn.Size = New System.Drawing.Size(31, 26)
        Me.BtnDodajOzn.TabIndex = 11
        Me.BtnDodajOzn.Text = "+"
        Me.BtnDodajOzn.UseVisualStyleBackColor = False
        '
        'BtnBrisiOzn
        '
        Me.BtnBrisiOzn.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnBrisiOzn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBrisiOzn.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrisiOzn.Location = New System.Drawing.Point(270, 207)
        Me.BtnBrisiOzn.Name = "BtnBrisiOzn"
        Me.BtnBrisiOzn.Size = New System.Drawing.Size(31, 26)
        Me.BtnBrisiOzn.TabIndex = 12
        Me.BtnBrisiOzn.Text = "-"
        Me.BtnBrisiOzn.UseVisualStyleBackColor = False
        '
        'BtnOK
        '
        Me.BtnOK.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOK.Location = New System.Drawing.Point(140, 260)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(120, 34)
        Me.BtnOK.TabIndex = 13
        Me.BtnOK.Text = "U redu"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(280, 260)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(120, 34)
        Me.BtnCancel.TabIndex = 14
        Me.BtnCancel.Text = "Odustani"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'ArtMod
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(420, 310)
        Me.Controls.Add(Me.BarCodeLabel)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.PriceLabel)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.TaxLabel)
        Me.Controls.Add(Me.TxtBarkod)
        Me.Controls.Add(Me.TxtNaziv)
        Me.Controls.Add(Me.TxtJcena)
        Me.Controls.Add(Me.TxtKol)
        Me.Controls.Add(Me.TxtLabels)
        Me.Controls.Add(Me.ListLabels)
        Me.Controls.Add(Me.BtnDodajOzn)
        Me.Controls.Add(Me.BtnBrisiOzn)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ArtMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifikacija unetog proizvoda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BarCodeLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents TxtBarkod As System.Windows.Forms.TextBox
    Friend WithEvents TxtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents TxtJcena As System.Windows.Forms.TextBox
    Friend WithEvents TxtKol As System.Windows.Forms.TextBox
    Friend WithEvents TxtLabels As System.Windows.Forms.TextBox
    Friend WithEvents ListLabels As System.Windows.Forms.ListBox
    Friend WithEvents BtnDodajOzn As System.Windows.Forms.Button
    Friend WithEvents BtnBrisiOzn As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class

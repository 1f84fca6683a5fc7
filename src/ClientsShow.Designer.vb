<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ClientsShow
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
        Me.GridClients = New System.Windows.Forms.DataGridView()
        Me.EditPanel = New System.Windows.Forms.Panel()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.TxtNaziv = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.TxtAdresa = New System.Windows.Forms.TextBox()
        Me.PibLabel = New System.Windows.Forms.Label()
        Me.TxtPib = New System.Windows.Forms.TextBox()
        Me.MbrLabel = New System.Windows.Forms.Label()
        Me.TxtMbr = New System.Windows.Forms.TextBox()
        Me.BtnDodaj = New System.Windows.Forms.Button()
        Me.BtnIzaberi = New System.Windows.Forms.Button()
        Me.BtnZatvori = New System.Windows.Forms.Button()
        CType(Me.GridClients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridClients
        '
        Me.GridClients.AllowUserToAddRows = False
        Me.GridClients.AllowUserToDeleteRows = False
        Me.GridClients.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridClients.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.GridClients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridClients.ForeColor = System.Drawing.Color.Black
        Me.GridClients.GridColor = System.Drawing.Color.Gray
        Me.GridClients.Location = New System.Drawing.Point(0, 0)
        Me.GridClients.MultiSelect = False
        Me.GridClients.Name = "GridClients"
        Me.GridClients.ReadOnly = True
        Me.GridClients.RowHeadersVisible = False
        Me.GridClients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridClients.Size = New System.Drawing.Size(760, 330)
        Me.GridClients.TabIndex = 0
        '
        'EditPanel
        '
        Me.EditPanel.Controls.Add(Me.NameLabel)
        Me.EditPanel.Controls.Add(Me.TxtNaziv)
        Me.EditPanel.Controls.Add(Me.AddressLabel)
        Me.EditPanel.Controls.Add(Me.TxtAdresa)
        Me.EditPanel.Controls.Add(Me.PibLabel)
        Me.EditPanel.Controls.Add(Me.TxtPib)
        Me.EditPanel.Controls.Add(Me.MbrLabel)
        Me.EditPanel.Controls.Add(Me.TxtMbr)
        Me.EditPanel.Controls.Add(Me.BtnDodaj)
        Me.EditPanel.Controls.Add(Me.BtnIzaberi)
        Me.EditPanel.Controls.Add(Me.BtnZatvori)
        Me.EditPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.EditPanel.Location = New System.Drawing.Point(0, 330)
        Me.EditPanel.Name = "EditPanel"
        Me.EditPanel.Size = New System.Drawing.Size(760, 200)
        Me.EditPanel.TabIndex = 1
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(12, 15)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Text = "Naziv:"
        '
        'TxtNaziv
        '
        Me.TxtNaziv.Location = New System.Drawing.Point(140, 12)
        Me.TxtNaziv.Name = "TxtNaziv"
        Me.TxtNaziv.Size = New System.Drawing.Size(410, 22)
        Me.TxtNaziv.TabIndex = 0
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(12, 47)
        Me.AddressLabel.Name = "AddressLabel"
        Me.AddressLabel.Text = "Adresa:"
        '
        'TxtAdresa
        '
        Me.TxtAdresa.Location = New System.Drawing.Point(140, 44)
        Me.TxtAdresa.Name = "TxtAdresa"
        Me.TxtAdresa.Size = New System.Drawing.Size(410, 22)
        Me.TxtAdresa.TabIndex = 1
        '
        'PibLabel
        '
        Me.PibLabel.AutoSize = True
        Me.PibLabel.Location = New System.Drawing.Point(12, 79)
        Me.PibLabel.Name = "PibLabel"
        Me.PibLabel.Text = "PIB/JMBG:"
        '
        'TxtPib
        '
        Me.TxtPib.Location = New System.Drawing.Point(140, 76)
        Me.TxtPib.Name = "TxtPib"
        Me.TxtPib.Size = New System.Drawing.Size(200, 22)
        Me.TxtPib.TabIndex = 2
        '
        'MbrLabel
        '
        Me.MbrLabel.AutoSize = True
        Me.MbrLabel.Location = New System.Drawing.Point(12, 111)
        Me.MbrLabel.Name = "MbrLabel"
        Me.MbrLabel.Text = "MBR:"
        '
        'TxtMbr
        '
        Me.TxtMbr.Location = New System.Drawing.Point(140, 108)
        Me.TxtMbr.Name = "TxtMbr"
        Me.TxtMbr.Size = New System.Drawing.Size(200, 22)
        Me.TxtMbr.TabIndex = 3
        '
        'BtnDodaj
        '
        Me.BtnDodaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDodaj.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnDodaj.FlatAppearance.BorderSize = 2
        Me.BtnDodaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDodaj.Location = New System.Drawing.Point(12, 148)
        Me.BtnDodaj.Name = "BtnDodaj"
        Me.BtnDodaj.Size = New System.Drawing.Size(160, 34)
        Me.BtnDodaj.TabIndex = 4
        Me.BtnDodaj.Text = "Dodaj klijenta"
        Me.BtnDodaj.UseVisualStyleBackColor = False
        '
        'BtnIzaberi
        '
        Me.BtnIzaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnIzaberi.FlatAppearance.BorderColor = System.Drawing.Color.LightBlue
        Me.BtnIzaberi.FlatAppearance.BorderSize = 2
        Me.BtnIzaberi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIzaberi.Location = New System.Drawing.Point(184, 148)
        Me.BtnIzaberi.Name = "BtnIzaberi"
        Me.BtnIzaberi.Size = New System.Drawing.Size(160, 34)
        Me.BtnIzaberi.TabIndex = 5
        Me.BtnIzaberi.Text = "Izaberi"
        Me.BtnIzaberi.UseVisualStyleBackColor = False
        '
        'BtnZatvori
        '
        Me.BtnZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnZatvori.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnZatvori.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.BtnZatvori.FlatAppearance.BorderSize = 2
        Me.BtnZatvori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZatvori.Location = New System.Drawing.Point(430, 148)
        Me.BtnZatvori.Name = "BtnZatvori"
        Me.BtnZatvori.Size = New System.Drawing.Size(120, 34)
        Me.BtnZatvori.TabIndex = 6
        Me.BtnZatvori.Text = "Zatvori"
        Me.BtnZatvori.UseVisualStyleBackColor = False
        '
        'ClientsShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.BtnZatvori
        Me.ClientSize = New System.Drawing.Size(760, 530)
        Me.Controls.Add(Me.GridClients)
        Me.Controls.Add(Me.EditPanel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "ClientsShow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Klijenti"
        CType(Me.GridClients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditPanel.ResumeLayout(False)
        Me.EditPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridClients As System.Windows.Forms.DataGridView
    Friend WithEvents EditPanel As System.Windows.Forms.Panel
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents TxtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents TxtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents PibLabel As System.Windows.Forms.Label
    Friend WithEvents TxtPib As System.Windows.Forms.TextBox
    Friend WithEvents MbrLabel As System.Windows.Forms.Label
    Friend WithEvents TxtMbr As System.Windows.Forms.TextBox
    Friend WithEvents BtnDodaj As System.Windows.Forms.Button
    Friend WithEvents BtnIzaberi As System.Windows.Forms.Button
    Friend WithEvents BtnZatvori As System.Windows.Forms.Button
End Class

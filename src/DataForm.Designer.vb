<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DataForm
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
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GridRacuni = New System.Windows.Forms.DataGridView()
        Me.ColBroj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOznaka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVreme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnPreuzmi = New System.Windows.Forms.Button()
        Me.BtnZatvori = New System.Windows.Forms.Button()
        CType(Me.GridRacuni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridRacuni
        '
        Me.GridRacuni.AllowUserToAddRows = False
        Me.GridRacuni.AllowUserToDeleteRows = False
        Me.GridRacuni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridRacuni.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridRacuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridRacuni.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBroj, Me.ColOznaka, Me.ColVreme, Me.ColIznos})
        Me.GridRacuni.Location = New System.Drawing.Point(12, 12)
        Me.GridRacuni.MultiSelect = False
        Me.GridRacuni.Name = "GridRacuni"
        Me.GridRacuni.ReadOnly = True
        Me.GridRacuni.RowHeadersVisible = False
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        dataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.OliveDrab
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.GridRacuni.RowsDefaultCellStyle = dataGridViewCellStyle1
        Me.GridRacuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridRacuni.Size = New System.Drawing.Size(656, 340)
        Me.GridRacuni.TabIndex = 0
        '
        'ColBroj
        '
        Me.ColBroj.FillWeight = 40.0!
        Me.ColBroj.HeaderText = "PFR broj računa"
        Me.ColBroj.Name = "ColBroj"
        Me.ColBroj.ReadOnly = True
        '
        'ColOznaka
        '
        Me.ColOznaka.FillWeight = 10.0!
        Me.ColOznaka.HeaderText = "Tip"
        Me.ColOznaka.Name = "ColOznaka"
        Me.ColOznaka.ReadOnly = True
        '
        'ColVreme
        '
        dataGridViewCellStyle2.Format = "dd.MM.yyyy. HH:mm:ss"
        Me.ColVreme.DefaultCellStyle = dataGridViewCellStyle2
        Me.ColVreme.FillWeight = 30.0!
        Me.ColVreme.HeaderText = "PFR vreme"
        Me.ColVreme.Name = "ColVreme"
        Me.ColVreme.ReadOnly = True
        '
        'ColIznos
        '
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dataGridViewCellStyle3.Format = "N2"
        Me.ColIznos.DefaultCellStyle = dataGridViewCellStyle3
        Me.ColIznos.FillWeight = 20.0!
        Me.ColIznos.HeaderText = "Ukupno"
        Me.ColIznos.Name = "ColIznos"
        Me.ColIznos.ReadOnly = True
        '
        'BtnPreuzmi
        '
        Me.BtnPreuzmi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPreuzmi.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnPreuzmi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPreuzmi.Location = New System.Drawing.Point(388, 364)
        Me.BtnPreuzmi.Name = "BtnPreuzmi"
        Me.BtnPreuzmi.Size = New System.Drawing.Size(130, 34)
        Me.BtnPreuzmi.TabIndex = 1
        Me.BtnPreuzmi.Text = "Preuzmi račun"
        Me.BtnPreuzmi.UseVisualStyleBackColor = False
        '
        'BtnZatvori
        '
        Me.BtnZatvori.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZatvori.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnZatvori.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnZatvori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZatvori.Location = New System.Drawing.Point(538, 364)
        Me.BtnZatvori.Name = "BtnZatvori"
        Me.BtnZatvori.Size = New System.Drawing.Size(130, 34)
        Me.BtnZatvori.TabIndex = 2
        Me.BtnZatvori.Text = "Zatvori"
        Me.BtnZatvori.UseVisualStyleBackColor = False
        '
        'DataForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.BtnZatvori
        Me.ClientSize = New System.Drawing.Size(680, 410)
        Me.Controls.Add(Me.GridRacuni)
        Me.Controls.Add(Me.BtnPreuzmi)
        Me.Controls.Add(Me.BtnZatvori)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.MinimizeBox = False
        Me.Name = "DataForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Izbor računa"
        CType(Me.GridRacuni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridRacuni As System.Windows.Forms.DataGridView
    Friend WithEvents ColBroj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOznaka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVreme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnPreuzmi As System.Windows.Forms.Button
    Friend WithEvents BtnZatvori As System.Windows.Forms.Button
End Class

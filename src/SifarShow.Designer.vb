<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SifarShow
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
        Me.components = New System.ComponentModel.Container()
        Me.GridSifar = New System.Windows.Forms.DataGridView()
        Me.ColBarkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJmere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColJcena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOznake = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SifarBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MidlDatabaseDataSet = New KasaMiddle.MidlDatabaseDataSet()
        Me.SifarTableAdapter = New KasaMiddle.MidlDatabaseDataSetTableAdapters.SifarTableAdapter()
        Me.EditPanel = New System.Windows.Forms.Panel()
        Me.BarCodeLabel = New System.Windows.Forms.Label()
        Me.TxtBarkod = New System.Windows.Forms.TextBox()
        Me.UnitNameLabel = New System.Windows.Forms.Label()
        Me.TxtJmere = New System.Windows.Forms.TextBox()
        Me.ArticleNameLabel = New System.Windows.Forms.Label()
        Me.TxtNaziv = New System.Windows.Forms.TextBox()
        Me.UnitPriceLabel = New System.Windows.Forms.Label()
        Me.TxtJcena = New System.Windows.Forms.TextBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.TxtLabels = New System.Windows.Forms.TextBox()
        Me.BtnBrisiOzn = New System.Windows.Forms.Button()
        Me.ListLabels = New System.Windows.Forms.ListBox()
        Me.BtnDodaj = New System.Windows.Forms.Button()
        Me.BtnIzmeni = New System.Windows.Forms.Button()
        Me.BtnPreuzmi = New System.Windows.Forms.Button()
        Me.BtnZatvori = New System.Windows.Forms.Button()
        CType(Me.GridSifar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SifarBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MidlDatabaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridSifar
        '
        Me.GridSifar.AllowUserToAddRows = False
        Me.GridSifar.AllowUserToDeleteRows = False
        Me.GridSifar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridSifar.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.GridSifar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridSifar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBarkod, Me.ColNaziv, Me.ColJmere, Me.ColJcena, Me.ColOznake})
        Me.GridSifar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridSifar.ForeColor = System.Drawing.Color.Black
        Me.GridSifar.GridColor = System.Drawing.Color.Gray
        Me.GridSifar.Location = New System.Drawing.Point(0, 0)
        Me.GridSifar.MultiSelect = False
        Me.GridSifar.Name = "GridSifar"
        Me.GridSifar.ReadOnly = True
        Me.GridSifar.RowHeadersVisible = False
        Me.GridSifar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridSifar.Size = New System.Drawing.Size(640, 330)
        Me.GridSifar.TabIndex = 0
        '
        'ColBarkod
        '
        Me.ColBarkod.DataPropertyName = "Barkod"
        Me.ColBarkod.HeaderText = "Bar-kod"
        Me.ColBarkod.Name = "ColBarkod"
        Me.ColBarkod.ReadOnly = True
        '
        'ColNaziv
        '
        Me.ColNaziv.DataPropertyName = "Naziv"
        Me.ColNaziv.HeaderText = "Naziv"
        Me.ColNaziv.Name = "ColNaziv"
        Me.ColNaziv.ReadOnly = True
        '
        'ColJmere
        '
        Me.ColJmere.DataPropertyName = "Jmere"
        Me.ColJmere.HeaderText = "Jedinica mere"
        Me.ColJmere.Name = "ColJmere"
        Me.ColJmere.ReadOnly = True
        '
        'ColJcena
        '
        Me.ColJcena.DataPropertyName = "Jcena"
        Me.ColJcena.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "N2"}
        Me.ColJcena.HeaderText = "Jedinična cena"
        Me.ColJcena.Name = "ColJcena"
        Me.ColJcena.ReadOnly = True
        '
        'ColOznake
        '
        Me.ColOznake.DataPropertyName = "Oznake"
        Me.ColOznake.HeaderText = "Poreske oznake"
        Me.ColOznake.Name = "ColOznake"
        Me.ColOznake.ReadOnly = True
        '
        'SifarBindingSource
        '
        Me.SifarBindingSource.DataMember = "Sifar"
        Me.SifarBindingSource.DataSource = Me.MidlDatabaseDataSet
        '
        'MidlDatabaseDataSet
        '
        Me.MidlDatabaseDataSet.DataSetName = "MidlDatabaseDataSet"
        Me.MidlDatabaseDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SifarTableAdapter
        '
        Me.SifarTableAdapter.ClearBeforeFill = True
        '
        'EditPanel
        '
        Me.EditPanel.Controls.Add(Me.BarCodeLabel)
        Me.EditPanel.Controls.Add(Me.TxtBarkod)
        Me.EditPanel.Controls.Add(Me.UnitNameLabel)
        Me.EditPanel.Controls.Add(Me.TxtJmere)
        Me.EditPanel.Controls.Add(Me.ArticleNameLabel)
        Me.EditPanel.Controls.Add(Me.TxtNaziv)
        Me.EditPanel.Controls.Add(Me.UnitPriceLabel)
        Me.EditPanel.Controls.Add(Me.TxtJcena)
        Me.EditPanel.Controls.Add(Me.TaxLabel)
        Me.EditPanel.Controls.Add(Me.TxtLabels)
        Me.EditPanel.Controls.Add(Me.BtnBrisiOzn)
        Me.EditPanel.Controls.Add(Me.ListLabels)
        Me.EditPanel.Controls.Add(Me.BtnDodaj)
        Me.EditPanel.Controls.Add(Me.BtnIzmeni)
        Me.EditPanel.Controls.Add(Me.BtnPreuzmi)
        Me.EditPanel.Controls.Add(Me.BtnZatvori)
        Me.EditPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.EditPanel.Location = New System.Drawing.Point(0, 330)
        Me.EditPanel.Name = "EditPanel"
        Me.EditPanel.Size = New System.Drawing.Size(640, 200)
        Me.EditPanel.TabIndex = 1
        '
        'BarCodeLabel
        '
        Me.BarCodeLabel.AutoSize = True
        Me.BarCodeLabel.Location = New System.Drawing.Point(12, 15)
        Me.BarCodeLabel.Name = "BarCodeLabel"
        Me.BarCodeLabel.Text = "Bar-kod:"
        '
        'TxtBarkod
        '
        Me.TxtBarkod.Location = New System.Drawing.Point(130, 12)
        Me.TxtBarkod.Name = "TxtBarkod"
        Me.TxtBarkod.Size = New System.Drawing.Size(170, 22)
        Me.TxtBarkod.TabIndex = 0
        '
        'UnitNameLabel
        '
        Me.UnitNameLabel.AutoSize = True
        Me.UnitNameLabel.Location = New System.Drawing.Point(310, 15)
        Me.UnitNameLabel.Name = "UnitNameLabel"
        Me.UnitNameLabel.Text = "Jedinica mere:"
        '
        'TxtJmere
        '
        Me.TxtJmere.Location = New System.Drawing.Point(410, 12)
        Me.TxtJmere.Name = "TxtJmere"
        Me.TxtJmere.Size = New System.Drawing.Size(70, 22)
        Me.TxtJmere.TabIndex = 1
        '
        'ArticleNameLabel
        '
        Me.ArticleNameLabel.AutoSize = True
        Me.ArticleNameLabel.Location = New System.Drawing.Point(12, 47)
        Me.ArticleNameLabel.Name = "ArticleNameLabel"
        Me.ArticleNameLabel.Text = "Naziv artikla:"
        '
        'TxtNaziv
        '
        Me.TxtNaziv.Location = New System.Drawing.Point(130, 44)
        Me.TxtNaziv.Name = "TxtNaziv"
        Me.TxtNaziv.Size = New System.Drawing.Size(350, 22)
        Me.TxtNaziv.TabIndex = 2
        '
        'UnitPriceLabel
        '
        Me.UnitPriceLabel.AutoSize = True
        Me.UnitPriceLabel.Location = New System.Drawing.Point(12, 79)
        Me.UnitPriceLabel.Name = "UnitPriceLabel"
        Me.UnitPriceLabel.Text = "Jedinična cena:"
        '
        'TxtJcena
        '
        Me.TxtJcena.Location = New System.Drawing.Point(130, 76)
        Me.TxtJcena.Name = "TxtJcena"
        Me.TxtJcena.Size = New System.Drawing.Size(120, 22)
        Me.TxtJcena.TabIndex = 3
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Location = New System.Drawing.Point(12, 111)
        Me.TaxLabel.Name = "TaxLabel"
        Me.TaxLabel.Text = "Poreske oznake:"
        '
        'TxtLabels
        '
        Me.TxtLabels.Location = New System.Drawing.Point(130, 108)
        Me.TxtLabels.Name = "TxtLabels"
        Me.TxtLabels.ReadOnly = True
        Me.TxtLabels.Size = New System.Drawing.Size(120, 22)
        Me.TxtLabels.TabIndex = 4
        Me.TxtLabels.TabStop = False
        '
        'BtnBrisiOzn
        '
        Me.BtnBrisiOzn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBrisiOzn.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.BtnBrisiOzn.FlatAppearance.BorderSize = 2
        Me.BtnBrisiOzn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBrisiOzn.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrisiOzn.Location = New System.Drawing.Point(256, 107)
        Me.BtnBrisiOzn.Name = "BtnBrisiOzn"
        Me.BtnBrisiOzn.Size = New System.Drawing.Size(31, 24)
        Me.BtnBrisiOzn.TabIndex = 5
        Me.BtnBrisiOzn.Text = "-"
        Me.BtnBrisiOzn.UseVisualStyleBackColor = False
        '
        'ListLabels
        '
        Me.ListLabels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListLabels.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLabels.FormattingEnabled = True
        Me.ListLabels.ItemHeight = 16
        Me.ListLabels.Location = New System.Drawing.Point(500, 12)
        Me.ListLabels.Name = "ListLabels"
        Me.ListLabels.Size = New System.Drawing.Size(110, 118)
        Me.ListLabels.TabIndex = 6
        '
        'BtnDodaj
        '
        Me.BtnDodaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDodaj.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnDodaj.FlatAppearance.BorderSize = 2
        Me.BtnDodaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDodaj.Location = New System.Drawing.Point(12, 148)
        Me.BtnDodaj.Name = "BtnDodaj"
        Me.BtnDodaj.Size = New System.Drawing.Size(150, 34)
        Me.BtnDodaj.TabIndex = 7
        Me.BtnDodaj.Text = "Dodaj artikal"
        Me.BtnDodaj.UseVisualStyleBackColor = False
        '
        'BtnIzmeni
        '
        Me.BtnIzmeni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnIzmeni.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.BtnIzmeni.FlatAppearance.BorderSize = 2
        Me.BtnIzmeni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIzmeni.Location = New System.Drawing.Point(172, 148)
        Me.BtnIzmeni.Name = "BtnIzmeni"
        Me.BtnIzmeni.Size = New System.Drawing.Size(150, 34)
        Me.BtnIzmeni.TabIndex = 8
        Me.BtnIzmeni.Text = "Sačuvaj izmene"
        Me.BtnIzmeni.UseVisualStyleBackColor = False
        '
        'BtnPreuzmi
        '
        Me.BtnPreuzmi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPreuzmi.FlatAppearance.BorderColor = System.Drawing.Color.LightBlue
        Me.BtnPreuzmi.FlatAppearance.BorderSize = 2
        Me.BtnPreuzmi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPreuzmi.Location = New System.Drawing.Point(332, 148)
        Me.BtnPreuzmi.Name = "BtnPreuzmi"
        Me.BtnPreuzmi.Size = New System.Drawing.Size(150, 34)
        Me.BtnPreuzmi.TabIndex = 9
        Me.BtnPreuzmi.Text = "Preuzmi"
        Me.BtnPreuzmi.UseVisualStyleBackColor = False
        '
        'BtnZatvori
        '
        Me.BtnZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnZatvori.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.BtnZatvori.FlatAppearance.BorderSize = 2
        Me.BtnZatvori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZatvori.Location = New System.Drawing.Point(500, 148)
        Me.BtnZatvori.Name = "BtnZatvori"
        Me.BtnZatvori.Size = New System.Drawing.Size(110, 34)
        Me.BtnZatvori.TabIndex = 10
        Me.BtnZatvori.Text = "Zatvori"
        Me.BtnZatvori.UseVisualStyleBackColor = False
        '
        'SifarShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(640, 530)
        Me.Controls.Add(Me.GridSifar)
        Me.Controls.Add(Me.EditPanel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "SifarShow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Artikli"
        CType(Me.GridSifar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SifarBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MidlDatabaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditPanel.ResumeLayout(False)
        Me.EditPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridSifar As System.Windows.Forms.DataGridView
    Friend WithEvents ColBarkod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJmere As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJcena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOznake As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SifarBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MidlDatabaseDataSet As KasaMiddle.MidlDatabaseDataSet
    Friend WithEvents SifarTableAdapter As KasaMiddle.MidlDatabaseDataSetTableAdapters.SifarTableAdapter
    Friend WithEvents EditPanel As System.Windows.Forms.Panel
    Friend WithEvents BarCodeLabel As System.Windows.Forms.Label
    Friend WithEvents TxtBarkod As System.Windows.Forms.TextBox
    Friend WithEvents UnitNameLabel As System.Windows.Forms.Label
    Friend WithEvents TxtJmere As System.Windows.Forms.TextBox
    Friend WithEvents ArticleNameLabel As System.Windows.Forms.Label
    Friend WithEvents TxtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents UnitPriceLabel As System.Windows.Forms.Label
    Friend WithEvents TxtJcena As System.Windows.Forms.TextBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents TxtLabels As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrisiOzn As System.Windows.Forms.Button
    Friend WithEvents ListLabels As System.Windows.Forms.ListBox
    Friend WithEvents BtnDodaj As System.Windows.Forms.Button
    Friend WithEvents BtnIzmeni As System.Windows.Forms.Button
    Friend WithEvents BtnPreuzmi As System.Windows.Forms.Button
    Friend WithEvents BtnZatvori As System.Windows.Forms.Button
End Class

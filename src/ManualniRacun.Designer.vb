Partial Class ManualniRacun
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManualniRacun))
        Me.AccountNumLabel = New System.Windows.Forms.Label()
        Me.TxtBrRac = New System.Windows.Forms.TextBox()
        Me.CashierNameLabel = New System.Windows.Forms.Label()
        Me.TxtNazivRadnika = New System.Windows.Forms.TextBox()
        Me.CashierNumLabel = New System.Windows.Forms.Label()
        Me.TxtBrKasa = New System.Windows.Forms.TextBox()
        Me.BuyerIdLabel = New System.Windows.Forms.Label()
        Me.TxtKupacId = New System.Windows.Forms.TextBox()
        Me.CBIdSifra = New System.Windows.Forms.ComboBox()
        Me.CBIdDoc = New System.Windows.Forms.ComboBox()
        Me.BuyerOptFieldLabel = New System.Windows.Forms.Label()
        Me.TxtKupacDoc = New System.Windows.Forms.TextBox()
        Me.GroupKupac = New System.Windows.Forms.GroupBox()
        Me.BuyerIdLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupInvType = New System.Windows.Forms.GroupBox()
        Me.InvoiceTypeLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.AvanceDateLabel = New System.Windows.Forms.Label()
        Me.RBPromet = New System.Windows.Forms.RadioButton()
        Me.RBPred = New System.Windows.Forms.RadioButton()
        Me.TxtDatAvans = New System.Windows.Forms.TextBox()
        Me.RBAvans = New System.Windows.Forms.RadioButton()
        Me.RBKopija = New System.Windows.Forms.RadioButton()
        Me.RBObuka = New System.Windows.Forms.RadioButton()
        Me.GroupItem = New System.Windows.Forms.GroupBox()
        Me.DataArtikla = New System.Windows.Forms.DataGridView()
        Me.BarCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Jcen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnDodajOzn = New System.Windows.Forms.Button()
        Me.BtnBrisiOzn = New System.Windows.Forms.Button()
        Me.TxtJmere = New System.Windows.Forms.TextBox()
        Me.BtnArtikli = New System.Windows.Forms.Button()
        Me.ListLabels = New System.Windows.Forms.ListBox()
        Me.BtnDelArt = New System.Windows.Forms.Button()
        Me.BtnAddArt = New System.Windows.Forms.Button()
        Me.TxtLabels = New System.Windows.Forms.TextBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.TaxTypesLabel = New System.Windows.Forms.Label()
        Me.Txtkol = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.TxtJcena = New System.Windows.Forms.TextBox()
        Me.UnitNameLabel = New System.Windows.Forms.Label()
        Me.UnitPriceLabel = New System.Windows.Forms.Label()
        Me.TxtNaziv = New System.Windows.Forms.TextBox()
        Me.ArticleNameLabel = New System.Windows.Forms.Label()
        Me.TxtBarkod = New System.Windows.Forms.TextBox()
        Me.BarCodeLabel = New System.Windows.Forms.Label()
        Me.TxtUkupNapl = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupNaplata = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnAddGot = New System.Windows.Forms.Button()
        Me.CheckKartica = New System.Windows.Forms.CheckBox()
        Me.CheckCek = New System.Windows.Forms.CheckBox()
        Me.CheckInstant = New System.Windows.Forms.CheckBox()
        Me.CheckAvans = New System.Windows.Forms.CheckBox()
        Me.TxtAvans = New System.Windows.Forms.TextBox()
        Me.BtnAddVir = New System.Windows.Forms.Button()
        Me.BtnAddInst = New System.Windows.Forms.Button()
        Me.BtnAddDrugi = New System.Windows.Forms.Button()
        Me.BtnAddVou = New System.Windows.Forms.Button()
        Me.BtnAddCek = New System.Windows.Forms.Button()
        Me.TxtInstant = New System.Windows.Forms.TextBox()
        Me.TxtGotovina = New System.Windows.Forms.TextBox()
        Me.TxtCek = New System.Windows.Forms.TextBox()
        Me.BtnAddKart = New System.Windows.Forms.Button()
        Me.TxtKartica = New System.Windows.Forms.TextBox()
        Me.TxtVirman = New System.Windows.Forms.TextBox()
        Me.CheckDrugi = New System.Windows.Forms.CheckBox()
        Me.TxtVoucer = New System.Windows.Forms.TextBox()
        Me.TxtDrugi = New System.Windows.Forms.TextBox()
        Me.CheckGotovina = New System.Windows.Forms.CheckBox()
        Me.CheckVirman = New System.Windows.Forms.CheckBox()
        Me.CheckVoucer = New System.Windows.Forms.CheckBox()
        Me.CashBackTextLabel = New System.Windows.Forms.Label()
        Me.CashBackValueLabel = New System.Windows.Forms.Label()
        Me.BtnNaplati = New System.Windows.Forms.Button()
        Me.BtnReprint = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtRefDocBr = New System.Windows.Forms.TextBox()
        Me.BtnRacuni = New System.Windows.Forms.Button()
        Me.RBRefund = New System.Windows.Forms.RadioButton()
        Me.RBProdaja = New System.Windows.Forms.RadioButton()
        Me.BtnClient = New System.Windows.Forms.Button()
        Me.BtnModifyArt = New System.Windows.Forms.Button()
        Me.IssueInvoiceLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.PFRGroupBox = New System.Windows.Forms.GroupBox()
        Me.PFRLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.PFRInvoiceNumLabel = New System.Windows.Forms.Label()
        Me.PFRDateLabel = New System.Windows.Forms.Label()
        Me.DateTimePickerRefDocDt = New System.Windows.Forms.DateTimePicker()
        Me.GroupTransType = New System.Windows.Forms.GroupBox()
        Me.TransactionTypeLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ArticleGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.LabelClient = New System.Windows.Forms.Label()
        Me.SavePictureBox = New System.Windows.Forms.PictureBox()
        Me.LoadPictureBox = New System.Windows.Forms.PictureBox()
        Me.SifarBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MidlDatabaseDataSet = New KasaMiddle.MidlDatabaseDataSet()
        Me.SifarTableAdapter = New KasaMiddle.MidlDatabaseDataSetTableAdapters.SifarTableAdapter()
        Me.GroupKupac.SuspendLayout()
        Me.BuyerIdLayoutPanel.SuspendLayout()
        Me.GroupInvType.SuspendLayout()
        Me.InvoiceTypeLayoutPanel.SuspendLayout()
        Me.GroupItem.SuspendLayout()
        CType(Me.DataArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupNaplata.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.IssueInvoiceLayoutPanel.SuspendLayout()
        Me.PFRGroupBox.SuspendLayout()
        Me.PFRLayoutPanel.SuspendLayout()
        Me.GroupTransType.SuspendLayout()
        Me.TransactionTypeLayoutPanel.SuspendLayout()
        Me.ArticleGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SavePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SifarBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MidlDatabaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AccountNumLabel
        '
        Me.AccountNumLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AccountNumLabel.AutoSize = True
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.AccountNumLabel, 3)
        Me.AccountNumLabel.Location = New System.Drawing.Point(3, 9)
        Me.AccountNumLabel.Name = "AccountNumLabel"
        Me.AccountNumLabel.Size = New System.Drawing.Size(78, 16)
        Me.AccountNumLabel.TabIndex = 0
        Me.AccountNumLabel.Text = "Broj računa:"
        '
        'TxtBrRac
        '
        Me.TxtBrRac.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtBrRac.BackColor = System.Drawing.Color.FloralWhite
        Me.TxtBrRac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.TxtBrRac, 2)
        Me.TxtBrRac.ForeColor = System.Drawing.Color.Black
        Me.TxtBrRac.Location = New System.Drawing.Point(114, 6)
        Me.TxtBrRac.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TxtBrRac.Name = "TxtBrRac"
        Me.TxtBrRac.Size = New System.Drawing.Size(64, 22)
        Me.TxtBrRac.TabIndex = 0
        Me.TxtBrRac.TabStop = False
        Me.ToolTip.SetToolTip(Me.TxtBrRac, "Broj računa")
        '
        'CashierNameLabel
        '
        Me.CashierNameLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CashierNameLabel.AutoSize = True
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.CashierNameLabel, 3)
        Me.CashierNameLabel.Location = New System.Drawing.Point(228, 9)
        Me.CashierNameLabel.Name = "CashierNameLabel"
        Me.CashierNameLabel.Size = New System.Drawing.Size(65, 16)
        Me.CashierNameLabel.TabIndex = 0
        Me.CashierNameLabel.Text = "Blagajnik:"
        '
        'TxtNazivRadnika
        '
        Me.TxtNazivRadnika.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNazivRadnika.BackColor = System.Drawing.Color.White
        Me.TxtNazivRadnika.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.TxtNazivRadnika, 5)
        Me.TxtNazivRadnika.ForeColor = System.Drawing.Color.Black
        Me.TxtNazivRadnika.Location = New System.Drawing.Point(299, 6)
        Me.TxtNazivRadnika.Name = "TxtNazivRadnika"
        Me.TxtNazivRadnika.Size = New System.Drawing.Size(179, 22)
        Me.TxtNazivRadnika.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.TxtNazivRadnika, "Ime ili ID radnika")
        '
        'CashierNumLabel
        '
        Me.CashierNumLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CashierNumLabel.AutoSize = True
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.CashierNumLabel, 2)
        Me.CashierNumLabel.Location = New System.Drawing.Point(522, 9)
        Me.CashierNumLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.CashierNumLabel.Name = "CashierNumLabel"
        Me.CashierNumLabel.Size = New System.Drawing.Size(67, 16)
        Me.CashierNumLabel.TabIndex = 0
        Me.CashierNumLabel.Text = "Broj kase:"
        '
        'TxtBrKasa
        '
        Me.TxtBrKasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBrKasa.BackColor = System.Drawing.Color.White
        Me.TxtBrKasa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.TxtBrKasa, 2)
        Me.TxtBrKasa.ForeColor = System.Drawing.Color.Black
        Me.TxtBrKasa.Location = New System.Drawing.Point(595, 6)
        Me.TxtBrKasa.Name = "TxtBrKasa"
        Me.TxtBrKasa.Size = New System.Drawing.Size(68, 22)
        Me.TxtBrKasa.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.TxtBrKasa, "Broj kase")
        '
        'BuyerIdLabel
        '
        Me.BuyerIdLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BuyerIdLabel.AutoSize = True
        Me.BuyerIdLabel.Location = New System.Drawing.Point(3, 9)
        Me.BuyerIdLabel.Name = "BuyerIdLabel"
        Me.BuyerIdLabel.Size = New System.Drawing.Size(63, 16)
        Me.BuyerIdLabel.TabIndex = 0
        Me.BuyerIdLabel.Text = "Kupac Id:"
        '
        'TxtKupacId
        '
        Me.TxtKupacId.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtKupacId.BackColor = System.Drawing.Color.White
        Me.TxtKupacId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKupacId.ForeColor = System.Drawing.Color.Black
        Me.TxtKupacId.Location = New System.Drawing.Point(458, 6)
        Me.TxtKupacId.Name = "TxtKupacId"
        Me.TxtKupacId.Size = New System.Drawing.Size(189, 22)
        Me.TxtKupacId.TabIndex = 7
        Me.ToolTip.SetToolTip(Me.TxtKupacId, "Broj identifikacije kupca")
        '
        'CBIdSifra
        '
        Me.CBIdSifra.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBIdSifra.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBIdSifra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBIdSifra.ForeColor = System.Drawing.Color.Black
        Me.CBIdSifra.FormattingEnabled = True
        Me.CBIdSifra.Items.AddRange(New Object() {"10: PIB kupca", "11: JMBG", "12: PIB i JBKJS kupca", "13: Penzionerska kartica", "14: PIB poljop. gazdinstva", "15: JMBG poljop. gazdinstva", "16: BPG - broj poljop. gazdinstva", "20: Broj lične karte", "21: Broj izbegličke legitimacije", "22: EBS", "23: Broj pasoša (domaće fizičko lice)", "30: Broj pasoša (strano fizičko lice)", "31: Broj diplomatske legitimacije / LK", "32: Broj lične karte Makedonija", "33: Broj lične karte Crna Gora", "34: Broj lične karte Albanija", "35: Broj lične karte Bosna i Hercegovina", "36: Broj lične karte po Odluci", "40: Poreski ID iz strane države (TIN)"})
        Me.CBIdSifra.Location = New System.Drawing.Point(133, 5)
        Me.CBIdSifra.Name = "CBIdSifra"
        Me.CBIdSifra.Size = New System.Drawing.Size(319, 24)
        Me.CBIdSifra.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.CBIdSifra, "Kod za identifikaciju kupca")
        '
        'CBIdDoc
        '
        Me.CBIdDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBIdDoc.BackColor = System.Drawing.Color.White
        Me.CBIdDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBIdDoc.ForeColor = System.Drawing.Color.Black
        Me.CBIdDoc.FormattingEnabled = True
        Me.CBIdDoc.Items.AddRange(New Object() {"20: Broj SNPDV", "21: Broj LNPDV", "30: Broj PPO-PDV", "31: Broj ZPPO-PDV", "32: Broj MPPO-PDV", "33: Broj IPPO-PDV", "50: Broj korporacijske kartice", "60: Vremenski period storniranja prometa ddmmgggg_ddmmgggg"})
        Me.CBIdDoc.Location = New System.Drawing.Point(133, 41)
        Me.CBIdDoc.Name = "CBIdDoc"
        Me.CBIdDoc.Size = New System.Drawing.Size(319, 24)
        Me.CBIdDoc.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.CBIdDoc, "Identifikacija dokumenta")
        '
        'BuyerOptFieldLabel
        '
        Me.BuyerOptFieldLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BuyerOptFieldLabel.AutoSize = True
        Me.BuyerOptFieldLabel.Location = New System.Drawing.Point(3, 45)
        Me.BuyerOptFieldLabel.Name = "BuyerOptFieldLabel"
        Me.BuyerOptFieldLabel.Size = New System.Drawing.Size(110, 16)
        Me.BuyerOptFieldLabel.TabIndex = 0
        Me.BuyerOptFieldLabel.Text = "Opc. polje kupca:"
        '
        'TxtKupacDoc
        '
        Me.TxtKupacDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtKupacDoc.BackColor = System.Drawing.Color.White
        Me.TxtKupacDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKupacDoc.ForeColor = System.Drawing.Color.Black
        Me.TxtKupacDoc.Location = New System.Drawing.Point(458, 42)
        Me.TxtKupacDoc.Name = "TxtKupacDoc"
        Me.TxtKupacDoc.Size = New System.Drawing.Size(189, 22)
        Me.TxtKupacDoc.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.TxtKupacDoc, "Broj ili naziv dokumenta. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Samo za promet prodaje" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ili kopiju tog računa " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'GroupKupac
        '
        Me.GroupKupac.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupKupac.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.GroupKupac, 18)
        Me.GroupKupac.Controls.Add(Me.BuyerIdLayoutPanel)
        Me.GroupKupac.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupKupac.ForeColor = System.Drawing.Color.White
        Me.GroupKupac.Location = New System.Drawing.Point(5, 39)
        Me.GroupKupac.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupKupac.Name = "GroupKupac"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.GroupKupac, 3)
        Me.GroupKupac.Size = New System.Drawing.Size(656, 92)
        Me.GroupKupac.TabIndex = 5
        Me.GroupKupac.TabStop = False
        Me.GroupKupac.Text = "Identifikacija kupca"
        '
        'BuyerIdLayoutPanel
        '
        Me.BuyerIdLayoutPanel.ColumnCount = 3
        Me.BuyerIdLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.BuyerIdLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BuyerIdLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.BuyerIdLayoutPanel.Controls.Add(Me.TxtKupacId, 2, 0)
        Me.BuyerIdLayoutPanel.Controls.Add(Me.BuyerIdLabel, 0, 0)
        Me.BuyerIdLayoutPanel.Controls.Add(Me.BuyerOptFieldLabel, 0, 1)
        Me.BuyerIdLayoutPanel.Controls.Add(Me.CBIdSifra, 1, 0)
        Me.BuyerIdLayoutPanel.Controls.Add(Me.TxtKupacDoc, 2, 1)
        Me.BuyerIdLayoutPanel.Controls.Add(Me.CBIdDoc, 1, 1)
        Me.BuyerIdLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuyerIdLayoutPanel.Location = New System.Drawing.Point(3, 18)
        Me.BuyerIdLayoutPanel.Name = "BuyerIdLayoutPanel"
        Me.BuyerIdLayoutPanel.RowCount = 2
        Me.BuyerIdLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BuyerIdLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BuyerIdLayoutPanel.Size = New System.Drawing.Size(650, 71)
        Me.BuyerIdLayoutPanel.TabIndex = 39
        '
        'GroupInvType
        '
        Me.GroupInvType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.GroupInvType, 7)
        Me.GroupInvType.Controls.Add(Me.InvoiceTypeLayoutPanel)
        Me.GroupInvType.ForeColor = System.Drawing.Color.White
        Me.GroupInvType.Location = New System.Drawing.Point(671, 5)
        Me.GroupInvType.Margin = New System.Windows.Forms.Padding(5, 5, 10, 5)
        Me.GroupInvType.Name = "GroupInvType"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.GroupInvType, 4)
        Me.GroupInvType.Size = New System.Drawing.Size(263, 126)
        Me.GroupInvType.TabIndex = 10
        Me.GroupInvType.TabStop = False
        Me.GroupInvType.Text = "Tip računa"
        '
        'InvoiceTypeLayoutPanel
        '
        Me.InvoiceTypeLayoutPanel.ColumnCount = 3
        Me.InvoiceTypeLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.InvoiceTypeLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.InvoiceTypeLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.AvanceDateLabel, 1, 3)
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.RBPromet, 0, 0)
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.RBPred, 0, 1)
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.TxtDatAvans, 1, 2)
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.RBAvans, 0, 2)
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.RBKopija, 2, 0)
        Me.InvoiceTypeLayoutPanel.Controls.Add(Me.RBObuka, 2, 1)
        Me.InvoiceTypeLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvoiceTypeLayoutPanel.Location = New System.Drawing.Point(3, 18)
        Me.InvoiceTypeLayoutPanel.Name = "InvoiceTypeLayoutPanel"
        Me.InvoiceTypeLayoutPanel.RowCount = 4
        Me.InvoiceTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.InvoiceTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.InvoiceTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.InvoiceTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.InvoiceTypeLayoutPanel.Size = New System.Drawing.Size(257, 105)
        Me.InvoiceTypeLayoutPanel.TabIndex = 79
        '
        'AvanceDateLabel
        '
        Me.AvanceDateLabel.AutoSize = True
        Me.InvoiceTypeLayoutPanel.SetColumnSpan(Me.AvanceDateLabel, 2)
        Me.AvanceDateLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvanceDateLabel.Location = New System.Drawing.Point(80, 78)
        Me.AvanceDateLabel.Name = "AvanceDateLabel"
        Me.AvanceDateLabel.Size = New System.Drawing.Size(108, 14)
        Me.AvanceDateLabel.TabIndex = 6
        Me.AvanceDateLabel.Text = "Datum uplate avansa"
        '
        'RBPromet
        '
        Me.RBPromet.AutoSize = True
        Me.RBPromet.Checked = True
        Me.InvoiceTypeLayoutPanel.SetColumnSpan(Me.RBPromet, 2)
        Me.RBPromet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBPromet.Location = New System.Drawing.Point(3, 3)
        Me.RBPromet.Name = "RBPromet"
        Me.RBPromet.Size = New System.Drawing.Size(58, 18)
        Me.RBPromet.TabIndex = 11
        Me.RBPromet.TabStop = True
        Me.RBPromet.Text = "Promet"
        Me.RBPromet.UseVisualStyleBackColor = True
        '
        'RBPred
        '
        Me.RBPred.AutoSize = True
        Me.InvoiceTypeLayoutPanel.SetColumnSpan(Me.RBPred, 2)
        Me.RBPred.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBPred.Location = New System.Drawing.Point(3, 29)
        Me.RBPred.Name = "RBPred"
        Me.RBPred.Size = New System.Drawing.Size(75, 18)
        Me.RBPred.TabIndex = 13
        Me.RBPred.TabStop = True
        Me.RBPred.Text = "Predračun"
        Me.RBPred.UseVisualStyleBackColor = True
        '
        'TxtDatAvans
        '
        Me.TxtDatAvans.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtDatAvans.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtDatAvans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InvoiceTypeLayoutPanel.SetColumnSpan(Me.TxtDatAvans, 2)
        Me.TxtDatAvans.ForeColor = System.Drawing.Color.Black
        Me.TxtDatAvans.Location = New System.Drawing.Point(80, 55)
        Me.TxtDatAvans.Name = "TxtDatAvans"
        Me.TxtDatAvans.ReadOnly = True
        Me.TxtDatAvans.Size = New System.Drawing.Size(123, 22)
        Me.TxtDatAvans.TabIndex = 16
        Me.ToolTip.SetToolTip(Me.TxtDatAvans, "Ako je avans uplaćen virmanski na dan koji je pre datuma izdavanja" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " računa, ovde treba upisati datum uplate avansa.")
        '
        'RBAvans
        '
        Me.RBAvans.AutoSize = True
        Me.RBAvans.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAvans.Location = New System.Drawing.Point(3, 55)
        Me.RBAvans.Name = "RBAvans"
        Me.RBAvans.Size = New System.Drawing.Size(57, 18)
        Me.RBAvans.TabIndex = 15
        Me.RBAvans.TabStop = True
        Me.RBAvans.Text = "Avans"
        Me.RBAvans.UseVisualStyleBackColor = True
        '
        'RBKopija
        '
        Me.RBKopija.AutoSize = True
        Me.RBKopija.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBKopija.Location = New System.Drawing.Point(131, 3)
        Me.RBKopija.Name = "RBKopija"
        Me.RBKopija.Size = New System.Drawing.Size(54, 18)
        Me.RBKopija.TabIndex = 12
        Me.RBKopija.TabStop = True
        Me.RBKopija.Text = "Kopija"
        Me.RBKopija.UseVisualStyleBackColor = True
        '
        'RBObuka
        '
        Me.RBObuka.AutoSize = True
        Me.RBObuka.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBObuka.Location = New System.Drawing.Point(131, 29)
        Me.RBObuka.Name = "RBObuka"
        Me.RBObuka.Size = New System.Drawing.Size(56, 18)
        Me.RBObuka.TabIndex = 14
        Me.RBObuka.TabStop = True
        Me.RBObuka.Text = "Obuka"
        Me.RBObuka.UseVisualStyleBackColor = True
        '
        'GroupItem
        '
        Me.GroupItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupItem.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.GroupItem, 16)
        Me.GroupItem.Controls.Add(Me.DataArtikla)
        Me.GroupItem.ForeColor = System.Drawing.Color.White
        Me.GroupItem.Location = New System.Drawing.Point(336, 207)
        Me.GroupItem.Name = "GroupItem"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.GroupItem, 8)
        Me.GroupItem.Size = New System.Drawing.Size(605, 266)
        Me.GroupItem.TabIndex = 25
        Me.GroupItem.TabStop = False
        Me.GroupItem.Text = "Lista artikala pripremljenih za fiskalizaciju"
        '
        'DataArtikla
        '
        Me.DataArtikla.AllowUserToAddRows = False
        Me.DataArtikla.AllowUserToDeleteRows = False
        Me.DataArtikla.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataArtikla.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.DataArtikla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataArtikla.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BarCode, Me.naz, Me.Jcen, Me.quant, Me.lab, Me.tot})
        Me.DataArtikla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataArtikla.GridColor = System.Drawing.Color.Gray
        Me.DataArtikla.Location = New System.Drawing.Point(3, 18)
        Me.DataArtikla.Name = "DataArtikla"
        Me.DataArtikla.ReadOnly = True
        Me.DataArtikla.RowHeadersVisible = False
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        dataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.OliveDrab
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.DataArtikla.RowsDefaultCellStyle = dataGridViewCellStyle1
        Me.DataArtikla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataArtikla.Size = New System.Drawing.Size(599, 245)
        Me.DataArtikla.TabIndex = 26
        Me.ToolTip.SetToolTip(Me.DataArtikla, "Lista artikala koji su već dodati na račun")
        '
        'BarCode
        '
        Me.BarCode.FillWeight = 15.0!
        Me.BarCode.HeaderText = "Bar-kod"
        Me.BarCode.Name = "BarCode"
        Me.BarCode.ReadOnly = True
        '
        'naz
        '
        Me.naz.FillWeight = 34.0!
        Me.naz.HeaderText = "Naziv"
        Me.naz.Name = "naz"
        Me.naz.ReadOnly = True
        '
        'Jcen
        '
        Me.Jcen.FillWeight = 16.0!
        Me.Jcen.HeaderText = "Jedinična cena"
        Me.Jcen.Name = "Jcen"
        Me.Jcen.ReadOnly = True
        '
        'quant
        '
        Me.quant.FillWeight = 10.0!
        Me.quant.HeaderText = "Količina"
        Me.quant.Name = "quant"
        Me.quant.ReadOnly = True
        '
        'lab
        '
        Me.lab.FillWeight = 10.0!
        Me.lab.HeaderText = "Porez"
        Me.lab.Name = "lab"
        Me.lab.ReadOnly = True
        '
        'tot
        '
        Me.tot.FillWeight = 15.0!
        Me.tot.HeaderText = "Ukupno"
        Me.tot.Name = "tot"
        Me.tot.ReadOnly = True
        '
        'BtnDodajOzn
        '
        Me.BtnDodajOzn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BtnDodajOzn.AutoSize = True
        Me.BtnDodajOzn.BackColor = System.Drawing.Color.Black
        Me.BtnDodajOzn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDodajOzn.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnDodajOzn.FlatAppearance.BorderSize = 2
        Me.BtnDodajOzn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnDodajOzn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDodajOzn.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDodajOzn.Location = New System.Drawing.Point(206, 153)
        Me.BtnDodajOzn.Name = "BtnDodajOzn"
        Me.BtnDodajOzn.Size = New System.Drawing.Size(31, 24)
        Me.BtnDodajOzn.TabIndex = 34
        Me.BtnDodajOzn.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnDodajOzn, "Dodaj poresku oznaku")
        Me.BtnDodajOzn.UseVisualStyleBackColor = False
        '
        'BtnBrisiOzn
        '
        Me.BtnBrisiOzn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BtnBrisiOzn.AutoSize = True
        Me.BtnBrisiOzn.BackColor = System.Drawing.Color.Black
        Me.BtnBrisiOzn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBrisiOzn.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.BtnBrisiOzn.FlatAppearance.BorderSize = 2
        Me.BtnBrisiOzn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnBrisiOzn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBrisiOzn.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrisiOzn.Location = New System.Drawing.Point(206, 183)
        Me.BtnBrisiOzn.Name = "BtnBrisiOzn"
        Me.BtnBrisiOzn.Size = New System.Drawing.Size(31, 24)
        Me.BtnBrisiOzn.TabIndex = 35
        Me.BtnBrisiOzn.Text = "-"
        Me.ToolTip.SetToolTip(Me.BtnBrisiOzn, "Izbriši poresku oznaku artikla")
        Me.BtnBrisiOzn.UseVisualStyleBackColor = False
        '
        'TxtJmere
        '
        Me.TxtJmere.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtJmere.BackColor = System.Drawing.Color.White
        Me.TxtJmere.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJmere.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtJmere.ForeColor = System.Drawing.Color.Black
        Me.TxtJmere.Location = New System.Drawing.Point(3, 214)
        Me.TxtJmere.MaxLength = 5
        Me.TxtJmere.Name = "TxtJmere"
        Me.TxtJmere.Size = New System.Drawing.Size(74, 26)
        Me.TxtJmere.TabIndex = 31
        Me.ToolTip.SetToolTip(Me.TxtJmere, "Jedinica mere artikla " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "max. 5 karaktera (kom, kg, lit, m2, m3...)")
        '
        'BtnArtikli
        '
        Me.BtnArtikli.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BtnArtikli.AutoSize = True
        Me.BtnArtikli.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnArtikli, 4)
        Me.BtnArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnArtikli.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.BtnArtikli.FlatAppearance.BorderSize = 2
        Me.BtnArtikli.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnArtikli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnArtikli.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BtnArtikli.Location = New System.Drawing.Point(3, 479)
        Me.BtnArtikli.Name = "BtnArtikli"
        Me.BtnArtikli.Size = New System.Drawing.Size(99, 28)
        Me.BtnArtikli.TabIndex = 36
        Me.BtnArtikli.Text = "Artikli"
        Me.ToolTip.SetToolTip(Me.BtnArtikli, "Izaberi i preuzmi artikal iz šifarnika")
        Me.BtnArtikli.UseVisualStyleBackColor = False
        '
        'ListLabels
        '
        Me.ListLabels.BackColor = System.Drawing.Color.Black
        Me.ListLabels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListLabels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListLabels.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLabels.ForeColor = System.Drawing.Color.White
        Me.ListLabels.FormattingEnabled = True
        Me.ListLabels.ItemHeight = 16
        Me.ListLabels.Location = New System.Drawing.Point(243, 150)
        Me.ListLabels.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ListLabels.Name = "ListLabels"
        Me.TableLayoutPanel2.SetRowSpan(Me.ListLabels, 2)
        Me.ListLabels.Size = New System.Drawing.Size(75, 60)
        Me.ListLabels.TabIndex = 33
        Me.ListLabels.TabStop = False
        Me.ToolTip.SetToolTip(Me.ListLabels, "Trenutno aktivne labele i njihove vrednosti")
        '
        'BtnDelArt
        '
        Me.BtnDelArt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BtnDelArt.AutoSize = True
        Me.BtnDelArt.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnDelArt, 3)
        Me.BtnDelArt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDelArt.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.BtnDelArt.FlatAppearance.BorderSize = 2
        Me.BtnDelArt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnDelArt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDelArt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelArt.Location = New System.Drawing.Point(447, 479)
        Me.BtnDelArt.Name = "BtnDelArt"
        Me.BtnDelArt.Size = New System.Drawing.Size(105, 28)
        Me.BtnDelArt.TabIndex = 39
        Me.BtnDelArt.Text = "Izbriši artikal"
        Me.ToolTip.SetToolTip(Me.BtnDelArt, "Izbriši artikal sa liste za fiskalizaciju")
        Me.BtnDelArt.UseVisualStyleBackColor = False
        '
        'BtnAddArt
        '
        Me.BtnAddArt.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BtnAddArt.AutoSize = True
        Me.BtnAddArt.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnAddArt, 4)
        Me.BtnAddArt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddArt.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddArt.FlatAppearance.BorderSize = 2
        Me.BtnAddArt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddArt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddArt.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BtnAddArt.Location = New System.Drawing.Point(220, 479)
        Me.BtnAddArt.Name = "BtnAddArt"
        Me.BtnAddArt.Size = New System.Drawing.Size(110, 28)
        Me.BtnAddArt.TabIndex = 37
        Me.BtnAddArt.Text = "Dodaj artikal"
        Me.ToolTip.SetToolTip(Me.BtnAddArt, "Dodaj artikal na listu pripremljenu za fiskalizaciju")
        Me.BtnAddArt.UseVisualStyleBackColor = False
        '
        'TxtLabels
        '
        Me.TxtLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtLabels.BackColor = System.Drawing.Color.White
        Me.TxtLabels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLabels.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLabels.ForeColor = System.Drawing.Color.Black
        Me.TxtLabels.Location = New System.Drawing.Point(243, 214)
        Me.TxtLabels.MaxLength = 30
        Me.TxtLabels.Name = "TxtLabels"
        Me.TxtLabels.ReadOnly = True
        Me.TxtLabels.Size = New System.Drawing.Size(75, 26)
        Me.TxtLabels.TabIndex = 32
        Me.TxtLabels.TabStop = False
        Me.ToolTip.SetToolTip(Me.TxtLabels, "Poreske oznake za navedeni proizvod")
        '
        'TaxLabel
        '
        Me.TaxLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaxLabel.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.TaxLabel, 2)
        Me.TaxLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TaxLabel.Location = New System.Drawing.Point(192, 132)
        Me.TaxLabel.Name = "TaxLabel"
        Me.TaxLabel.Size = New System.Drawing.Size(126, 18)
        Me.TaxLabel.TabIndex = 0
        Me.TaxLabel.Text = "Poreske oznake:"
        Me.TaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TaxTypesLabel
        '
        Me.TaxTypesLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaxTypesLabel.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.TaxTypesLabel, 2)
        Me.TaxTypesLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TaxTypesLabel.Location = New System.Drawing.Point(80, 220)
        Me.TaxTypesLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.TaxTypesLabel.Name = "TaxTypesLabel"
        Me.TaxTypesLabel.Size = New System.Drawing.Size(160, 15)
        Me.TaxTypesLabel.TabIndex = 0
        Me.TaxTypesLabel.Text = "Poreske oznake proizvoda"
        Me.TaxTypesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtkol
        '
        Me.Txtkol.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txtkol.BackColor = System.Drawing.Color.FloralWhite
        Me.Txtkol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtkol.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtkol.ForeColor = System.Drawing.Color.Black
        Me.Txtkol.Location = New System.Drawing.Point(243, 33)
        Me.Txtkol.MaxLength = 30
        Me.Txtkol.Name = "Txtkol"
        Me.Txtkol.Size = New System.Drawing.Size(75, 26)
        Me.Txtkol.TabIndex = 28
        Me.ToolTip.SetToolTip(Me.Txtkol, "Količina kupljenog artikla")
        '
        'QuantityLabel
        '
        Me.QuantityLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.QuantityLabel.Location = New System.Drawing.Point(243, 12)
        Me.QuantityLabel.Name = "QuantityLabel"
        Me.QuantityLabel.Size = New System.Drawing.Size(69, 18)
        Me.QuantityLabel.TabIndex = 0
        Me.QuantityLabel.Text = "Količina:"
        '
        'TxtJcena
        '
        Me.TxtJcena.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtJcena.BackColor = System.Drawing.Color.White
        Me.TxtJcena.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.TxtJcena, 2)
        Me.TxtJcena.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtJcena.ForeColor = System.Drawing.Color.Black
        Me.TxtJcena.Location = New System.Drawing.Point(3, 153)
        Me.TxtJcena.MaxLength = 30
        Me.TxtJcena.Name = "TxtJcena"
        Me.TxtJcena.Size = New System.Drawing.Size(154, 26)
        Me.TxtJcena.TabIndex = 30
        Me.ToolTip.SetToolTip(Me.TxtJcena, "Cena proizvoda po jedinici mere")
        '
        'UnitNameLabel
        '
        Me.UnitNameLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UnitNameLabel.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.UnitNameLabel, 2)
        Me.UnitNameLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.UnitNameLabel.Location = New System.Drawing.Point(3, 192)
        Me.UnitNameLabel.Name = "UnitNameLabel"
        Me.UnitNameLabel.Size = New System.Drawing.Size(111, 18)
        Me.UnitNameLabel.TabIndex = 0
        Me.UnitNameLabel.Text = "Jedinica mere:"
        Me.UnitNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitPriceLabel
        '
        Me.UnitPriceLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UnitPriceLabel.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.UnitPriceLabel, 2)
        Me.UnitPriceLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.UnitPriceLabel.Location = New System.Drawing.Point(3, 132)
        Me.UnitPriceLabel.Name = "UnitPriceLabel"
        Me.UnitPriceLabel.Size = New System.Drawing.Size(118, 18)
        Me.UnitPriceLabel.TabIndex = 0
        Me.UnitPriceLabel.Text = "Jedinična cena:"
        '
        'TxtNaziv
        '
        Me.TxtNaziv.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtNaziv.BackColor = System.Drawing.Color.White
        Me.TxtNaziv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.TxtNaziv, 4)
        Me.TxtNaziv.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNaziv.ForeColor = System.Drawing.Color.Black
        Me.TxtNaziv.Location = New System.Drawing.Point(3, 93)
        Me.TxtNaziv.MaxLength = 100
        Me.TxtNaziv.Name = "TxtNaziv"
        Me.TxtNaziv.Size = New System.Drawing.Size(315, 26)
        Me.TxtNaziv.TabIndex = 29
        Me.ToolTip.SetToolTip(Me.TxtNaziv, "Naziv proizvoda")
        '
        'ArticleNameLabel
        '
        Me.ArticleNameLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ArticleNameLabel.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.ArticleNameLabel, 2)
        Me.ArticleNameLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ArticleNameLabel.Location = New System.Drawing.Point(3, 72)
        Me.ArticleNameLabel.Name = "ArticleNameLabel"
        Me.ArticleNameLabel.Size = New System.Drawing.Size(99, 18)
        Me.ArticleNameLabel.TabIndex = 0
        Me.ArticleNameLabel.Text = "Naziv artikla:"
        '
        'TxtBarkod
        '
        Me.TxtBarkod.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBarkod.BackColor = System.Drawing.Color.White
        Me.TxtBarkod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel2.SetColumnSpan(Me.TxtBarkod, 2)
        Me.TxtBarkod.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBarkod.ForeColor = System.Drawing.Color.Black
        Me.TxtBarkod.Location = New System.Drawing.Point(3, 33)
        Me.TxtBarkod.MaxLength = 18
        Me.TxtBarkod.Name = "TxtBarkod"
        Me.TxtBarkod.Size = New System.Drawing.Size(154, 26)
        Me.TxtBarkod.TabIndex = 27
        Me.ToolTip.SetToolTip(Me.TxtBarkod, "Barkod")
        '
        'BarCodeLabel
        '
        Me.BarCodeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BarCodeLabel.AutoSize = True
        Me.BarCodeLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BarCodeLabel.Location = New System.Drawing.Point(3, 12)
        Me.BarCodeLabel.Name = "BarCodeLabel"
        Me.BarCodeLabel.Size = New System.Drawing.Size(68, 18)
        Me.BarCodeLabel.TabIndex = 0
        Me.BarCodeLabel.Text = "Bar-kod:"
        '
        'TxtUkupNapl
        '
        Me.TxtUkupNapl.BackColor = System.Drawing.Color.DimGray
        Me.TxtUkupNapl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.TxtUkupNapl, 8)
        Me.TxtUkupNapl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtUkupNapl.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUkupNapl.ForeColor = System.Drawing.SystemColors.Window
        Me.TxtUkupNapl.Location = New System.Drawing.Point(560, 479)
        Me.TxtUkupNapl.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.TxtUkupNapl.MaxLength = 50
        Me.TxtUkupNapl.Name = "TxtUkupNapl"
        Me.TxtUkupNapl.ReadOnly = True
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.TxtUkupNapl, 2)
        Me.TxtUkupNapl.Size = New System.Drawing.Size(286, 50)
        Me.TxtUkupNapl.TabIndex = 70
        Me.TxtUkupNapl.TabStop = False
        Me.TxtUkupNapl.Text = "0,00"
        Me.TxtUkupNapl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip.SetToolTip(Me.TxtUkupNapl, "Ukupan iznos")
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.Label15, 2)
        Me.Label15.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(854, 498)
        Me.Label15.Name = "Label15"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.Label15, 2)
        Me.Label15.Size = New System.Drawing.Size(54, 24)
        Me.Label15.TabIndex = 71
        Me.Label15.Text = "RSD"
        '
        'GroupNaplata
        '
        Me.GroupNaplata.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupNaplata.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.GroupNaplata, 15)
        Me.GroupNaplata.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupNaplata.ForeColor = System.Drawing.Color.White
        Me.GroupNaplata.Location = New System.Drawing.Point(5, 515)
        Me.GroupNaplata.Margin = New System.Windows.Forms.Padding(5, 5, 5, 15)
        Me.GroupNaplata.MinimumSize = New System.Drawing.Size(520, 140)
        Me.GroupNaplata.Name = "GroupNaplata"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.GroupNaplata, 5)
        Me.GroupNaplata.Size = New System.Drawing.Size(545, 151)
        Me.GroupNaplata.TabIndex = 40
        Me.GroupNaplata.TabStop = False
        Me.GroupNaplata.Text = "Naplata"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddGot, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckKartica, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckCek, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckInstant, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckAvans, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtAvans, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddVir, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddInst, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddDrugi, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddVou, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddCek, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtInstant, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtGotovina, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCek, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAddKart, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtKartica, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtVirman, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckDrugi, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtVoucer, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDrugi, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckGotovina, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckVirman, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckVoucer, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(539, 130)
        Me.TableLayoutPanel1.TabIndex = 64
        '
        'BtnAddGot
        '
        Me.BtnAddGot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddGot.AutoSize = True
        Me.BtnAddGot.BackColor = System.Drawing.Color.Black
        Me.BtnAddGot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddGot.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddGot.FlatAppearance.BorderSize = 2
        Me.BtnAddGot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddGot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddGot.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddGot.Location = New System.Drawing.Point(5, 2)
        Me.BtnAddGot.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddGot.Name = "BtnAddGot"
        Me.BtnAddGot.Size = New System.Drawing.Size(32, 28)
        Me.BtnAddGot.TabIndex = 41
        Me.BtnAddGot.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddGot, "Sve na gotovinu")
        Me.BtnAddGot.UseVisualStyleBackColor = False
        '
        'CheckKartica
        '
        Me.CheckKartica.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckKartica.AutoSize = True
        Me.CheckKartica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckKartica.Location = New System.Drawing.Point(432, 6)
        Me.CheckKartica.Name = "CheckKartica"
        Me.CheckKartica.Size = New System.Drawing.Size(68, 20)
        Me.CheckKartica.TabIndex = 55
        Me.CheckKartica.Text = "Kartica"
        Me.ToolTip.SetToolTip(Me.CheckKartica, "Izbor plaćanja: kartica")
        Me.CheckKartica.UseVisualStyleBackColor = True
        '
        'CheckCek
        '
        Me.CheckCek.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckCek.AutoSize = True
        Me.CheckCek.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckCek.Location = New System.Drawing.Point(432, 38)
        Me.CheckCek.Name = "CheckCek"
        Me.CheckCek.Size = New System.Drawing.Size(50, 20)
        Me.CheckCek.TabIndex = 58
        Me.CheckCek.Text = "Ček"
        Me.ToolTip.SetToolTip(Me.CheckCek, "Izbor plaćanja: ček")
        Me.CheckCek.UseVisualStyleBackColor = True
        '
        'CheckInstant
        '
        Me.CheckInstant.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckInstant.AutoSize = True
        Me.CheckInstant.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckInstant.Location = New System.Drawing.Point(432, 70)
        Me.CheckInstant.Name = "CheckInstant"
        Me.CheckInstant.Size = New System.Drawing.Size(66, 20)
        Me.CheckInstant.TabIndex = 61
        Me.CheckInstant.Text = "Instant"
        Me.ToolTip.SetToolTip(Me.CheckInstant, "Izbor plaćanja: instant")
        Me.CheckInstant.UseVisualStyleBackColor = True
        '
        'CheckAvans
        '
        Me.CheckAvans.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckAvans.AutoSize = True
        Me.CheckAvans.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckAvans.ForeColor = System.Drawing.Color.White
        Me.CheckAvans.Location = New System.Drawing.Point(432, 103)
        Me.CheckAvans.Name = "CheckAvans"
        Me.CheckAvans.Size = New System.Drawing.Size(88, 20)
        Me.CheckAvans.TabIndex = 63
        Me.CheckAvans.Text = "Od avansa"
        Me.ToolTip.SetToolTip(Me.CheckAvans, "Postoji avansna uplata za navedeni račun")
        Me.CheckAvans.UseVisualStyleBackColor = True
        '
        'TxtAvans
        '
        Me.TxtAvans.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtAvans.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtAvans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAvans.ForeColor = System.Drawing.Color.Black
        Me.TxtAvans.Location = New System.Drawing.Point(314, 102)
        Me.TxtAvans.MaxLength = 18
        Me.TxtAvans.Name = "TxtAvans"
        Me.TxtAvans.ReadOnly = True
        Me.TxtAvans.Size = New System.Drawing.Size(112, 22)
        Me.TxtAvans.TabIndex = 62
        Me.ToolTip.SetToolTip(Me.TxtAvans, "Uplaćen avans")
        '
        'BtnAddVir
        '
        Me.BtnAddVir.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddVir.AutoSize = True
        Me.BtnAddVir.BackColor = System.Drawing.Color.Black
        Me.BtnAddVir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddVir.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddVir.FlatAppearance.BorderSize = 2
        Me.BtnAddVir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddVir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddVir.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddVir.Location = New System.Drawing.Point(5, 34)
        Me.BtnAddVir.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddVir.Name = "BtnAddVir"
        Me.BtnAddVir.Size = New System.Drawing.Size(32, 28)
        Me.BtnAddVir.TabIndex = 44
        Me.BtnAddVir.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddVir, "Sve na virman")
        Me.BtnAddVir.UseVisualStyleBackColor = False
        '
        'BtnAddInst
        '
        Me.BtnAddInst.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddInst.AutoSize = True
        Me.BtnAddInst.BackColor = System.Drawing.Color.Black
        Me.BtnAddInst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddInst.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddInst.FlatAppearance.BorderSize = 2
        Me.BtnAddInst.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddInst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddInst.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddInst.Location = New System.Drawing.Point(273, 66)
        Me.BtnAddInst.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddInst.Name = "BtnAddInst"
        Me.BtnAddInst.Size = New System.Drawing.Size(32, 28)
        Me.BtnAddInst.TabIndex = 59
        Me.BtnAddInst.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddInst, "Sve na instant")
        Me.BtnAddInst.UseVisualStyleBackColor = False
        '
        'BtnAddDrugi
        '
        Me.BtnAddDrugi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddDrugi.AutoSize = True
        Me.BtnAddDrugi.BackColor = System.Drawing.Color.Black
        Me.BtnAddDrugi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddDrugi.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddDrugi.FlatAppearance.BorderSize = 2
        Me.BtnAddDrugi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddDrugi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddDrugi.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddDrugi.Location = New System.Drawing.Point(5, 98)
        Me.BtnAddDrugi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddDrugi.Name = "BtnAddDrugi"
        Me.BtnAddDrugi.Size = New System.Drawing.Size(32, 30)
        Me.BtnAddDrugi.TabIndex = 50
        Me.BtnAddDrugi.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddDrugi, "Sve na drugi bezgotovinski")
        Me.BtnAddDrugi.UseVisualStyleBackColor = False
        '
        'BtnAddVou
        '
        Me.BtnAddVou.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddVou.AutoSize = True
        Me.BtnAddVou.BackColor = System.Drawing.Color.Black
        Me.BtnAddVou.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddVou.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddVou.FlatAppearance.BorderSize = 2
        Me.BtnAddVou.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddVou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddVou.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddVou.Location = New System.Drawing.Point(5, 66)
        Me.BtnAddVou.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddVou.Name = "BtnAddVou"
        Me.BtnAddVou.Size = New System.Drawing.Size(32, 28)
        Me.BtnAddVou.TabIndex = 47
        Me.BtnAddVou.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddVou, "Sve na vaučer")
        Me.BtnAddVou.UseVisualStyleBackColor = False
        '
        'BtnAddCek
        '
        Me.BtnAddCek.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddCek.AutoSize = True
        Me.BtnAddCek.BackColor = System.Drawing.Color.Black
        Me.BtnAddCek.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddCek.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddCek.FlatAppearance.BorderSize = 2
        Me.BtnAddCek.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddCek.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddCek.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddCek.Location = New System.Drawing.Point(273, 34)
        Me.BtnAddCek.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddCek.Name = "BtnAddCek"
        Me.BtnAddCek.Size = New System.Drawing.Size(32, 28)
        Me.BtnAddCek.TabIndex = 56
        Me.BtnAddCek.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddCek, "Sve na ček")
        Me.BtnAddCek.UseVisualStyleBackColor = False
        '
        'TxtInstant
        '
        Me.TxtInstant.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtInstant.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtInstant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInstant.ForeColor = System.Drawing.Color.Black
        Me.TxtInstant.Location = New System.Drawing.Point(314, 69)
        Me.TxtInstant.MaxLength = 18
        Me.TxtInstant.Name = "TxtInstant"
        Me.TxtInstant.ReadOnly = True
        Me.TxtInstant.Size = New System.Drawing.Size(112, 22)
        Me.TxtInstant.TabIndex = 60
        Me.ToolTip.SetToolTip(Me.TxtInstant, "Instant")
        '
        'TxtGotovina
        '
        Me.TxtGotovina.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtGotovina.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtGotovina.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGotovina.ForeColor = System.Drawing.Color.Black
        Me.TxtGotovina.Location = New System.Drawing.Point(46, 5)
        Me.TxtGotovina.MaxLength = 18
        Me.TxtGotovina.Name = "TxtGotovina"
        Me.TxtGotovina.ReadOnly = True
        Me.TxtGotovina.Size = New System.Drawing.Size(112, 22)
        Me.TxtGotovina.TabIndex = 42
        Me.ToolTip.SetToolTip(Me.TxtGotovina, "Gotovina")
        '
        'TxtCek
        '
        Me.TxtCek.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCek.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtCek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCek.ForeColor = System.Drawing.Color.Black
        Me.TxtCek.Location = New System.Drawing.Point(314, 37)
        Me.TxtCek.MaxLength = 18
        Me.TxtCek.Name = "TxtCek"
        Me.TxtCek.ReadOnly = True
        Me.TxtCek.Size = New System.Drawing.Size(112, 22)
        Me.TxtCek.TabIndex = 57
        Me.ToolTip.SetToolTip(Me.TxtCek, "Ček")
        '
        'BtnAddKart
        '
        Me.BtnAddKart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAddKart.AutoSize = True
        Me.BtnAddKart.BackColor = System.Drawing.Color.Black
        Me.BtnAddKart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAddKart.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnAddKart.FlatAppearance.BorderSize = 2
        Me.BtnAddKart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnAddKart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddKart.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddKart.Location = New System.Drawing.Point(273, 2)
        Me.BtnAddKart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAddKart.Name = "BtnAddKart"
        Me.BtnAddKart.Size = New System.Drawing.Size(32, 28)
        Me.BtnAddKart.TabIndex = 53
        Me.BtnAddKart.Text = "+"
        Me.ToolTip.SetToolTip(Me.BtnAddKart, "Sve na karticu")
        Me.BtnAddKart.UseVisualStyleBackColor = False
        '
        'TxtKartica
        '
        Me.TxtKartica.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtKartica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtKartica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKartica.ForeColor = System.Drawing.Color.Black
        Me.TxtKartica.Location = New System.Drawing.Point(314, 5)
        Me.TxtKartica.MaxLength = 18
        Me.TxtKartica.Name = "TxtKartica"
        Me.TxtKartica.ReadOnly = True
        Me.TxtKartica.Size = New System.Drawing.Size(112, 22)
        Me.TxtKartica.TabIndex = 54
        Me.ToolTip.SetToolTip(Me.TxtKartica, "Kartica")
        '
        'TxtVirman
        '
        Me.TxtVirman.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtVirman.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtVirman.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtVirman.ForeColor = System.Drawing.Color.Black
        Me.TxtVirman.Location = New System.Drawing.Point(46, 37)
        Me.TxtVirman.MaxLength = 18
        Me.TxtVirman.Name = "TxtVirman"
        Me.TxtVirman.ReadOnly = True
        Me.TxtVirman.Size = New System.Drawing.Size(112, 22)
        Me.TxtVirman.TabIndex = 45
        Me.ToolTip.SetToolTip(Me.TxtVirman, "Virman")
        '
        'CheckDrugi
        '
        Me.CheckDrugi.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckDrugi.AutoSize = True
        Me.CheckDrugi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckDrugi.Location = New System.Drawing.Point(164, 103)
        Me.CheckDrugi.Name = "CheckDrugi"
        Me.CheckDrugi.Size = New System.Drawing.Size(101, 20)
        Me.CheckDrugi.TabIndex = 52
        Me.CheckDrugi.Text = "Drugi bezgotovinski"
        Me.ToolTip.SetToolTip(Me.CheckDrugi, "Izbor plaćanja: drugi")
        Me.CheckDrugi.UseVisualStyleBackColor = True
        '
        'TxtVoucer
        '
        Me.TxtVoucer.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtVoucer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtVoucer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtVoucer.ForeColor = System.Drawing.Color.Black
        Me.TxtVoucer.Location = New System.Drawing.Point(46, 69)
        Me.TxtVoucer.MaxLength = 18
        Me.TxtVoucer.Name = "TxtVoucer"
        Me.TxtVoucer.ReadOnly = True
        Me.TxtVoucer.Size = New System.Drawing.Size(112, 22)
        Me.TxtVoucer.TabIndex = 48
        Me.ToolTip.SetToolTip(Me.TxtVoucer, "Vaučer")
        '
        'TxtDrugi
        '
        Me.TxtDrugi.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtDrugi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtDrugi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDrugi.ForeColor = System.Drawing.Color.Black
        Me.TxtDrugi.Location = New System.Drawing.Point(46, 102)
        Me.TxtDrugi.MaxLength = 18
        Me.TxtDrugi.Name = "TxtDrugi"
        Me.TxtDrugi.ReadOnly = True
        Me.TxtDrugi.Size = New System.Drawing.Size(112, 22)
        Me.TxtDrugi.TabIndex = 51
        Me.ToolTip.SetToolTip(Me.TxtDrugi, "Drugi bezgotovinski ")
        '
        'CheckGotovina
        '
        Me.CheckGotovina.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckGotovina.AutoSize = True
        Me.CheckGotovina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckGotovina.Location = New System.Drawing.Point(164, 6)
        Me.CheckGotovina.Name = "CheckGotovina"
        Me.CheckGotovina.Size = New System.Drawing.Size(77, 20)
        Me.CheckGotovina.TabIndex = 43
        Me.CheckGotovina.Text = "Gotovina"
        Me.ToolTip.SetToolTip(Me.CheckGotovina, "Izbor plaćanja: gotovina")
        Me.CheckGotovina.UseVisualStyleBackColor = True
        '
        'CheckVirman
        '
        Me.CheckVirman.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckVirman.AutoSize = True
        Me.CheckVirman.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckVirman.Location = New System.Drawing.Point(164, 38)
        Me.CheckVirman.Name = "CheckVirman"
        Me.CheckVirman.Size = New System.Drawing.Size(68, 20)
        Me.CheckVirman.TabIndex = 46
        Me.CheckVirman.Text = "Virman"
        Me.ToolTip.SetToolTip(Me.CheckVirman, "Izbor plaćanja: virman")
        Me.CheckVirman.UseVisualStyleBackColor = True
        '
        'CheckVoucer
        '
        Me.CheckVoucer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckVoucer.AutoSize = True
        Me.CheckVoucer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckVoucer.Location = New System.Drawing.Point(164, 70)
        Me.CheckVoucer.Name = "CheckVoucer"
        Me.CheckVoucer.Size = New System.Drawing.Size(67, 20)
        Me.CheckVoucer.TabIndex = 49
        Me.CheckVoucer.Text = "Vaučer"
        Me.ToolTip.SetToolTip(Me.CheckVoucer, "Izbor plaćanja: vaučer")
        Me.CheckVoucer.UseVisualStyleBackColor = True
        '
        'CashBackTextLabel
        '
        Me.CashBackTextLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CashBackTextLabel.AutoSize = True
        Me.CashBackTextLabel.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.CashBackTextLabel, 2)
        Me.CashBackTextLabel.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.CashBackTextLabel.Location = New System.Drawing.Point(671, 544)
        Me.CashBackTextLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.CashBackTextLabel.Name = "CashBackTextLabel"
        Me.CashBackTextLabel.Size = New System.Drawing.Size(69, 17)
        Me.CashBackTextLabel.TabIndex = 0
        Me.CashBackTextLabel.Text = "Povraćaj:"
        Me.CashBackTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CashBackTextLabel.Visible = False
        '
        'CashBackValueLabel
        '
        Me.CashBackValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CashBackValueLabel.AutoSize = True
        Me.CashBackValueLabel.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.CashBackValueLabel, 5)
        Me.CashBackValueLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CashBackValueLabel.ForeColor = System.Drawing.Color.Gold
        Me.CashBackValueLabel.Location = New System.Drawing.Point(872, 544)
        Me.CashBackValueLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.CashBackValueLabel.Name = "CashBackValueLabel"
        Me.CashBackValueLabel.Size = New System.Drawing.Size(72, 18)
        Me.CashBackValueLabel.TabIndex = 0
        Me.CashBackValueLabel.Text = "0,00 RSD"
        Me.CashBackValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CashBackValueLabel.Visible = False
        '
        'BtnNaplati
        '
        Me.BtnNaplati.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNaplati.AutoSize = True
        Me.BtnNaplati.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnNaplati, 5)
        Me.BtnNaplati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnNaplati.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.BtnNaplati.FlatAppearance.BorderSize = 2
        Me.BtnNaplati.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnNaplati.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNaplati.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNaplati.ForeColor = System.Drawing.Color.PaleGreen
        Me.BtnNaplati.Location = New System.Drawing.Point(558, 570)
        Me.BtnNaplati.MinimumSize = New System.Drawing.Size(150, 40)
        Me.BtnNaplati.Name = "BtnNaplati"
        Me.BtnNaplati.Size = New System.Drawing.Size(179, 40)
        Me.BtnNaplati.TabIndex = 72
        Me.BtnNaplati.Text = "Fiskalizuj"
        Me.ToolTip.SetToolTip(Me.BtnNaplati, "Fiskalizuj ovaj račun")
        Me.BtnNaplati.UseVisualStyleBackColor = False
        '
        'BtnReprint
        '
        Me.BtnReprint.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnReprint.AutoSize = True
        Me.BtnReprint.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnReprint, 4)
        Me.BtnReprint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReprint.FlatAppearance.BorderColor = System.Drawing.Color.LightGoldenrodYellow
        Me.BtnReprint.FlatAppearance.BorderSize = 2
        Me.BtnReprint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnReprint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReprint.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BtnReprint.Location = New System.Drawing.Point(666, 612)
        Me.BtnReprint.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnReprint.Name = "BtnReprint"
        Me.BtnReprint.Size = New System.Drawing.Size(148, 32)
        Me.BtnReprint.TabIndex = 75
        Me.BtnReprint.Text = "Štampaj ponovo"
        Me.ToolTip.SetToolTip(Me.BtnReprint, "Štampanje zadnjeg računa ponovo")
        Me.BtnReprint.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExit.AutoSize = True
        Me.BtnExit.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnExit, 5)
        Me.BtnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExit.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.BtnExit.FlatAppearance.BorderSize = 2
        Me.BtnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.Location = New System.Drawing.Point(743, 570)
        Me.BtnExit.MinimumSize = New System.Drawing.Size(150, 40)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(198, 40)
        Me.BtnExit.TabIndex = 73
        Me.BtnExit.Text = "Odustani"
        Me.ToolTip.SetToolTip(Me.BtnExit, "Odustani od fiskalizacije i zatvori prozor")
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 15000
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ReshowDelay = 100
        '
        'TxtRefDocBr
        '
        Me.TxtRefDocBr.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRefDocBr.BackColor = System.Drawing.Color.White
        Me.TxtRefDocBr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRefDocBr.ForeColor = System.Drawing.Color.Black
        Me.TxtRefDocBr.Location = New System.Drawing.Point(133, 7)
        Me.TxtRefDocBr.MaxLength = 26
        Me.TxtRefDocBr.Name = "TxtRefDocBr"
        Me.TxtRefDocBr.Size = New System.Drawing.Size(143, 22)
        Me.TxtRefDocBr.TabIndex = 17
        Me.TxtRefDocBr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.TxtRefDocBr, "Broj računa " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "za koji se vezuje ovaj račun")
        '
        'BtnRacuni
        '
        Me.BtnRacuni.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnRacuni.AutoSize = True
        Me.BtnRacuni.BackColor = System.Drawing.Color.Black
        Me.BtnRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnRacuni.FlatAppearance.BorderColor = System.Drawing.Color.LightGoldenrodYellow
        Me.BtnRacuni.FlatAppearance.BorderSize = 2
        Me.BtnRacuni.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnRacuni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRacuni.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BtnRacuni.Location = New System.Drawing.Point(522, 3)
        Me.BtnRacuni.Name = "BtnRacuni"
        Me.BtnRacuni.Size = New System.Drawing.Size(125, 31)
        Me.BtnRacuni.TabIndex = 19
        Me.BtnRacuni.Text = "Izbor računa"
        Me.ToolTip.SetToolTip(Me.BtnRacuni, "Izaberi račun")
        Me.BtnRacuni.UseVisualStyleBackColor = False
        '
        'RBRefund
        '
        Me.RBRefund.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RBRefund.AutoSize = True
        Me.RBRefund.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBRefund.Location = New System.Drawing.Point(121, 9)
        Me.RBRefund.Name = "RBRefund"
        Me.RBRefund.Size = New System.Drawing.Size(117, 18)
        Me.RBRefund.TabIndex = 22
        Me.RBRefund.TabStop = True
        Me.RBRefund.Text = "Refundacija/Storno"
        Me.ToolTip.SetToolTip(Me.RBRefund, "Refundacija/Storniranje računa")
        Me.RBRefund.UseVisualStyleBackColor = True
        '
        'RBProdaja
        '
        Me.RBProdaja.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RBProdaja.AutoSize = True
        Me.RBProdaja.Checked = True
        Me.RBProdaja.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBProdaja.Location = New System.Drawing.Point(20, 9)
        Me.RBProdaja.Name = "RBProdaja"
        Me.RBProdaja.Size = New System.Drawing.Size(61, 18)
        Me.RBProdaja.TabIndex = 21
        Me.RBProdaja.TabStop = True
        Me.RBProdaja.Text = "Prodaja"
        Me.ToolTip.SetToolTip(Me.RBProdaja, "Prodaja")
        Me.RBProdaja.UseVisualStyleBackColor = True
        '
        'BtnClient
        '
        Me.BtnClient.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClient.AutoSize = True
        Me.BtnClient.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnClient, 3)
        Me.BtnClient.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnClient.FlatAppearance.BorderColor = System.Drawing.Color.LightBlue
        Me.BtnClient.FlatAppearance.BorderSize = 2
        Me.BtnClient.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnClient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClient.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClient.ForeColor = System.Drawing.Color.LightCyan
        Me.BtnClient.Location = New System.Drawing.Point(820, 611)
        Me.BtnClient.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.BtnClient.Name = "BtnClient"
        Me.BtnClient.Size = New System.Drawing.Size(121, 33)
        Me.BtnClient.TabIndex = 74
        Me.BtnClient.Text = "Klijent"
        Me.ToolTip.SetToolTip(Me.BtnClient, "Dodavanje podatke klijenta")
        Me.BtnClient.UseVisualStyleBackColor = False
        '
        'BtnModifyArt
        '
        Me.BtnModifyArt.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnModifyArt.AutoSize = True
        Me.BtnModifyArt.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnModifyArt, 3)
        Me.BtnModifyArt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnModifyArt.FlatAppearance.BorderColor = System.Drawing.Color.LemonChiffon
        Me.BtnModifyArt.FlatAppearance.BorderSize = 2
        Me.BtnModifyArt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnModifyArt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnModifyArt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnModifyArt.Location = New System.Drawing.Point(336, 479)
        Me.BtnModifyArt.Name = "BtnModifyArt"
        Me.BtnModifyArt.Size = New System.Drawing.Size(105, 28)
        Me.BtnModifyArt.TabIndex = 38
        Me.BtnModifyArt.Text = "Modifikuj listu"
        Me.ToolTip.SetToolTip(Me.BtnModifyArt, "Modifikuj artikal na listi za fiskalizaciju")
        Me.BtnModifyArt.UseVisualStyleBackColor = False
        '
        'IssueInvoiceLayoutPanel
        '
        Me.IssueInvoiceLayoutPanel.ColumnCount = 25
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.AccountNumLabel, 0, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.TxtBrRac, 2, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.CashierNameLabel, 4, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.TxtNazivRadnika, 7, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.GroupKupac, 0, 1)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.ClientTextBox, 17, 19)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.Label15, 23, 14)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.GroupItem, 9, 6)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.TxtUkupNapl, 15, 14)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.GroupNaplata, 0, 15)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.PFRGroupBox, 0, 4)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.GroupInvType, 18, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.GroupTransType, 18, 4)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.TxtBrKasa, 16, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.CashierNumLabel, 14, 0)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.ArticleGroupBox, 0, 6)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnArtikli, 0, 14)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnAddArt, 5, 14)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnExit, 20, 17)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnNaplati, 15, 17)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.CashBackTextLabel, 18, 16)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnReprint, 18, 18)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnClient, 22, 18)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnReset, 15, 18)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.LabelClient, 15, 19)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.CashBackValueLabel, 20, 16)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnDelArt, 12, 14)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.BtnModifyArt, 9, 14)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.SavePictureBox, 15, 16)
        Me.IssueInvoiceLayoutPanel.Controls.Add(Me.LoadPictureBox, 16, 16)
        Me.IssueInvoiceLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IssueInvoiceLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.IssueInvoiceLayoutPanel.Margin = New System.Windows.Forms.Padding(15)
        Me.IssueInvoiceLayoutPanel.Name = "IssueInvoiceLayoutPanel"
        Me.IssueInvoiceLayoutPanel.RowCount = 20
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000018!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.999905!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.999905!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.5!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.5!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.999957!))
        Me.IssueInvoiceLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.000016!))
        Me.IssueInvoiceLayoutPanel.Size = New System.Drawing.Size(944, 681)
        Me.IssueInvoiceLayoutPanel.TabIndex = 76
        Me.ToolTip.SetToolTip(Me.IssueInvoiceLayoutPanel, "Učitavanje ranijeg računa")
        '
        'ClientTextBox
        '
        Me.ClientTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClientTextBox.BackColor = System.Drawing.Color.White
        Me.ClientTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.ClientTextBox, 8)
        Me.ClientTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientTextBox.ForeColor = System.Drawing.Color.Black
        Me.ClientTextBox.Location = New System.Drawing.Point(632, 650)
        Me.ClientTextBox.MaxLength = 100
        Me.ClientTextBox.Name = "ClientTextBox"
        Me.ClientTextBox.ReadOnly = True
        Me.ClientTextBox.Size = New System.Drawing.Size(309, 26)
        Me.ClientTextBox.TabIndex = 28
        '
        'PFRGroupBox
        '
        Me.PFRGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PFRGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.PFRGroupBox, 18)
        Me.PFRGroupBox.Controls.Add(Me.PFRLayoutPanel)
        Me.PFRGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PFRGroupBox.ForeColor = System.Drawing.Color.White
        Me.PFRGroupBox.Location = New System.Drawing.Point(5, 141)
        Me.PFRGroupBox.Margin = New System.Windows.Forms.Padding(5)
        Me.PFRGroupBox.Name = "PFRGroupBox"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.PFRGroupBox, 2)
        Me.PFRGroupBox.Size = New System.Drawing.Size(656, 58)
        Me.PFRGroupBox.TabIndex = 77
        Me.PFRGroupBox.TabStop = False
        Me.PFRGroupBox.Text = "PFR podaci"
        '
        'PFRLayoutPanel
        '
        Me.PFRLayoutPanel.ColumnCount = 5
        Me.PFRLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.PFRLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.0!))
        Me.PFRLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.PFRLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.0!))
        Me.PFRLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.PFRLayoutPanel.Controls.Add(Me.PFRInvoiceNumLabel, 0, 0)
        Me.PFRLayoutPanel.Controls.Add(Me.TxtRefDocBr, 1, 0)
        Me.PFRLayoutPanel.Controls.Add(Me.PFRDateLabel, 2, 0)
        Me.PFRLayoutPanel.Controls.Add(Me.DateTimePickerRefDocDt, 3, 0)
        Me.PFRLayoutPanel.Controls.Add(Me.BtnRacuni, 4, 0)
        Me.PFRLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PFRLayoutPanel.Location = New System.Drawing.Point(3, 18)
        Me.PFRLayoutPanel.Name = "PFRLayoutPanel"
        Me.PFRLayoutPanel.RowCount = 1
        Me.PFRLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PFRLayoutPanel.Size = New System.Drawing.Size(650, 37)
        Me.PFRLayoutPanel.TabIndex = 77
        '
        'PFRInvoiceNumLabel
        '
        Me.PFRInvoiceNumLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PFRInvoiceNumLabel.AutoSize = True
        Me.PFRInvoiceNumLabel.Location = New System.Drawing.Point(3, 10)
        Me.PFRInvoiceNumLabel.Name = "PFRInvoiceNumLabel"
        Me.PFRInvoiceNumLabel.Size = New System.Drawing.Size(106, 16)
        Me.PFRInvoiceNumLabel.TabIndex = 0
        Me.PFRInvoiceNumLabel.Text = "PFR broj računa:"
        '
        'PFRDateLabel
        '
        Me.PFRDateLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PFRDateLabel.AutoSize = True
        Me.PFRDateLabel.Location = New System.Drawing.Point(291, 10)
        Me.PFRDateLabel.Name = "PFRDateLabel"
        Me.PFRDateLabel.Size = New System.Drawing.Size(76, 16)
        Me.PFRDateLabel.TabIndex = 0
        Me.PFRDateLabel.Text = "PFR vreme:"
        '
        'DateTimePickerRefDocDt
        '
        Me.DateTimePickerRefDocDt.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePickerRefDocDt.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimePickerRefDocDt.CalendarMonthBackground = System.Drawing.Color.White
        Me.DateTimePickerRefDocDt.CalendarTitleBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DateTimePickerRefDocDt.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.DateTimePickerRefDocDt.CalendarTrailingForeColor = System.Drawing.Color.DimGray
        Me.DateTimePickerRefDocDt.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.DateTimePickerRefDocDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerRefDocDt.Location = New System.Drawing.Point(373, 7)
        Me.DateTimePickerRefDocDt.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerRefDocDt.Name = "DateTimePickerRefDocDt"
        Me.DateTimePickerRefDocDt.Size = New System.Drawing.Size(143, 22)
        Me.DateTimePickerRefDocDt.TabIndex = 18
        '
        'GroupTransType
        '
        Me.GroupTransType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.GroupTransType, 7)
        Me.GroupTransType.Controls.Add(Me.TransactionTypeLayoutPanel)
        Me.GroupTransType.ForeColor = System.Drawing.Color.White
        Me.GroupTransType.Location = New System.Drawing.Point(671, 141)
        Me.GroupTransType.Margin = New System.Windows.Forms.Padding(5, 5, 10, 5)
        Me.GroupTransType.Name = "GroupTransType"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.GroupTransType, 2)
        Me.GroupTransType.Size = New System.Drawing.Size(263, 58)
        Me.GroupTransType.TabIndex = 78
        Me.GroupTransType.TabStop = False
        Me.GroupTransType.Text = "Tip transakcije"
        '
        'TransactionTypeLayoutPanel
        '
        Me.TransactionTypeLayoutPanel.ColumnCount = 2
        Me.TransactionTypeLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TransactionTypeLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TransactionTypeLayoutPanel.Controls.Add(Me.RBRefund, 1, 0)
        Me.TransactionTypeLayoutPanel.Controls.Add(Me.RBProdaja, 0, 0)
        Me.TransactionTypeLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TransactionTypeLayoutPanel.Location = New System.Drawing.Point(3, 18)
        Me.TransactionTypeLayoutPanel.Name = "TransactionTypeLayoutPanel"
        Me.TransactionTypeLayoutPanel.RowCount = 1
        Me.TransactionTypeLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TransactionTypeLayoutPanel.Size = New System.Drawing.Size(257, 37)
        Me.TransactionTypeLayoutPanel.TabIndex = 79
        '
        'ArticleGroupBox
        '
        Me.ArticleGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ArticleGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.ArticleGroupBox, 9)
        Me.ArticleGroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.ArticleGroupBox.ForeColor = System.Drawing.Color.White
        Me.ArticleGroupBox.Location = New System.Drawing.Point(3, 207)
        Me.ArticleGroupBox.Name = "ArticleGroupBox"
        Me.IssueInvoiceLayoutPanel.SetRowSpan(Me.ArticleGroupBox, 8)
        Me.ArticleGroupBox.Size = New System.Drawing.Size(327, 266)
        Me.ArticleGroupBox.TabIndex = 79
        Me.ArticleGroupBox.TabStop = False
        Me.ArticleGroupBox.Text = "Artikal"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ArticleNameLabel, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtNaziv, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TaxLabel, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.ListLabels, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.BtnDodajOzn, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.BtnBrisiOzn, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.UnitPriceLabel, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtJcena, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.UnitNameLabel, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtJmere, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TaxTypesLabel, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtLabels, 3, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.BarCodeLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtBarkod, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Txtkol, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.QuantityLabel, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(321, 245)
        Me.TableLayoutPanel2.TabIndex = 80
        '
        'BtnReset
        '
        Me.BtnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnReset.AutoSize = True
        Me.BtnReset.BackColor = System.Drawing.Color.Black
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.BtnReset, 3)
        Me.BtnReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReset.FlatAppearance.BorderColor = System.Drawing.Color.LightGoldenrodYellow
        Me.BtnReset.FlatAppearance.BorderSize = 2
        Me.BtnReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.BtnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReset.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReset.Location = New System.Drawing.Point(558, 611)
        Me.BtnReset.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(102, 33)
        Me.BtnReset.TabIndex = 74
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'LabelClient
        '
        Me.LabelClient.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelClient.AutoSize = True
        Me.LabelClient.BackColor = System.Drawing.Color.Transparent
        Me.IssueInvoiceLayoutPanel.SetColumnSpan(Me.LabelClient, 2)
        Me.LabelClient.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.LabelClient.Location = New System.Drawing.Point(578, 654)
        Me.LabelClient.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelClient.Name = "LabelClient"
        Me.LabelClient.Size = New System.Drawing.Size(51, 17)
        Me.LabelClient.TabIndex = 0
        Me.LabelClient.Text = "Klijent:"
        Me.LabelClient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SavePictureBox
        '
        Me.SavePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SavePictureBox.Image = My.Resources.Resources.icons8_folder_48
        Me.SavePictureBox.Location = New System.Drawing.Point(555, 544)
        Me.SavePictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.SavePictureBox.Name = "SavePictureBox"
        Me.SavePictureBox.Size = New System.Drawing.Size(37, 23)
        Me.SavePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SavePictureBox.TabIndex = 80
        Me.SavePictureBox.TabStop = False
        Me.ToolTip.SetToolTip(Me.SavePictureBox, "Snimanje računa za kasniju upotrebu")
        '
        'LoadPictureBox
        '
        Me.LoadPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LoadPictureBox.Image = My.Resources.Resources.icons8_opened_folder_48
        Me.LoadPictureBox.Location = New System.Drawing.Point(592, 544)
        Me.LoadPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.LoadPictureBox.Name = "LoadPictureBox"
        Me.LoadPictureBox.Size = New System.Drawing.Size(37, 23)
        Me.LoadPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LoadPictureBox.TabIndex = 81
        Me.LoadPictureBox.TabStop = False
        Me.ToolTip.SetToolTip(Me.LoadPictureBox, "Učitavanje ranije snimljenog računa")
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
        'ManualniRacun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(944, 681)
        Me.Controls.Add(Me.IssueInvoiceLayoutPanel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(960, 720)
        Me.Name = "ManualniRacun"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Izdavanje računa"
        Me.GroupKupac.ResumeLayout(False)
        Me.BuyerIdLayoutPanel.ResumeLayout(False)
        Me.BuyerIdLayoutPanel.PerformLayout()
        Me.GroupInvType.ResumeLayout(False)
        Me.InvoiceTypeLayoutPanel.ResumeLayout(False)
        Me.InvoiceTypeLayoutPanel.PerformLayout()
        Me.GroupItem.ResumeLayout(False)
        CType(Me.DataArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupNaplata.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.IssueInvoiceLayoutPanel.ResumeLayout(False)
        Me.IssueInvoiceLayoutPanel.PerformLayout()
        Me.PFRGroupBox.ResumeLayout(False)
        Me.PFRLayoutPanel.ResumeLayout(False)
        Me.PFRLayoutPanel.PerformLayout()
        Me.GroupTransType.ResumeLayout(False)
        Me.TransactionTypeLayoutPanel.ResumeLayout(False)
        Me.TransactionTypeLayoutPanel.PerformLayout()
        Me.ArticleGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.SavePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SifarBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MidlDatabaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

' Declares the Windows Forms controls of one part of a partial form class, plus three public
' fields for state that callers can share. The controls, going by their names, are header text
' boxes with labels, buyer inputs, invoice-type radio buttons, an item grid with entry fields, and
' pairs of check boxes and text boxes for payment. No logic runs here. The declarations only give
' the class named references to its controls.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports KasaMiddle.MidlDatabaseDataSetTableAdapters

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ManualniRacun
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field uses WithEvents, so any Handles clause in the class binds to the field,
    ''' and assigning a new control to it moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents AccountNumLabel As Windows.Forms.Label
    Friend WithEvents TxtBrRac As Windows.Forms.TextBox
    Friend WithEvents CashierNameLabel As Windows.Forms.Label
    Friend WithEvents TxtNazivRadnika As Windows.Forms.TextBox
    Friend WithEvents CashierNumLabel As Windows.Forms.Label
    Friend WithEvents TxtBrKasa As Windows.Forms.TextBox
    Friend WithEvents BuyerIdLabel As Windows.Forms.Label
    Friend WithEvents TxtKupacId As Windows.Forms.TextBox
    Friend WithEvents CBIdSifra As Windows.Forms.ComboBox
    Friend WithEvents CBIdDoc As Windows.Forms.ComboBox
    Friend WithEvents BuyerOptFieldLabel As Windows.Forms.Label
    Friend WithEvents TxtKupacDoc As Windows.Forms.TextBox
    Friend WithEvents GroupKupac As Windows.Forms.GroupBox
    Friend WithEvents GroupInvType As Windows.Forms.GroupBox
    Friend WithEvents RBAvans As Windows.Forms.RadioButton
    Friend WithEvents RBKopija As Windows.Forms.RadioButton
    Friend WithEvents RBObuka As Windows.Forms.RadioButton
    Friend WithEvents RBPred As Windows.Forms.RadioButton
    Friend WithEvents RBPromet As Windows.Forms.RadioButton
    Friend WithEvents GroupItem As Windows.Forms.GroupBox
    Friend WithEvents DataArtikla As Windows.Forms.DataGridView
    Friend WithEvents TxtJcena As Windows.Forms.TextBox
    Friend WithEvents UnitPriceLabel As Windows.Forms.Label
    Friend WithEvents TxtNaziv As Windows.Forms.TextBox
    Friend WithEvents ArticleNameLabel As Windows.Forms.Label
    Friend WithEvents TxtBarkod As Windows.Forms.TextBox
    Friend WithEvents BarCodeLabel As Windows.Forms.Label
    Friend WithEvents BtnDelArt As Windows.Forms.Button
    Friend WithEvents BtnAddArt As Windows.Forms.Button
    Friend WithEvents TxtLabels As Windows.Forms.TextBox
    Friend WithEvents TaxTypesLabel As Windows.Forms.Label
    Friend WithEvents Txtkol As Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As Windows.Forms.Label
    Friend WithEvents GroupNaplata As Windows.Forms.GroupBox
    ''' <summary>
    ''' Payment inputs come as check box and text box pairs, one pair per payment kind, matched only
    ''' by name; nothing in these declarations links a check box to its text box.
    ''' </summary>
    Friend WithEvents CheckGotovina As Windows.Forms.CheckBox
    Friend WithEvents TxtGotovina As Windows.Forms.TextBox
    Friend WithEvents CheckDrugi As Windows.Forms.CheckBox
    Friend WithEvents CheckInstant As Windows.Forms.CheckBox
    Friend WithEvents CheckCek As Windows.Forms.CheckBox
    Friend WithEvents CheckKartica As Windows.Forms.CheckBox
    Friend WithEvents CheckVoucer As Windows.Forms.CheckBox
    Friend WithEvents CheckVirman As Windows.Forms.CheckBox
    Friend WithEvents TxtDrugi As Windows.Forms.TextBox
    Friend WithEvents TxtInstant As Windows.Forms.TextBox
    Friend WithEvents TxtCek As Windows.Forms.TextBox
    Friend WithEvents TxtKartica As Windows.Forms.TextBox
    Friend WithEvents TxtVoucer As Windows.Forms.TextBox
    Friend WithEvents TxtVirman As Windows.Forms.TextBox

    ''' <summary>
    ''' These three fields are Public and have no initializers, so each starts as Nothing, including
    ''' the list, until some code assigns it; readers must check for Nothing before use.
    ''' </summary>
    Public Par As Main
    Public AktLabel As String
    Public LabelHelper As List(Of String)

End Class

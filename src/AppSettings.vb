''' <summary>
''' The program's settings, section [Settings] of KasaMiddle.ini.
''' </summary>
Public Module AppSettings

    ''' <summary>
    ''' Every read and write in this module goes to this one section, so a key of the same name in
    ''' another section of the file is never seen.
    ''' </summary>
    Private Const Section As String = "Settings"

    Public EsdcLink As String
    Public VsdcData As String
    Public IsVirtual As Boolean
    Public PrinterName As String
    Public PaperWidth As Integer
    Public Language As String
    Public CashierName As String
    Public StoreCashierName As String
    Public IssueInvoiceStartFocus As String
    Public MaximizedWindows As Boolean
    Public MainBackgrColor As Color
    Public MainForeColor As Color
    Public WorkPanelColor As Color
    Public ButtonBackColor As Color
    Public ButtonMouseOverBackColor As Color

    ''' <summary>
    ''' There is no registration code in this program, so it always runs in the demo mode.
    ''' </summary>
    Public ReadOnly Property IsProgramRegistered As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Each field keeps its default type value until this runs, and every ReadIniValue call reads
    ''' the whole file again, so the file is read once per key here.
    ''' </summary>
    Public Sub LoadSettings()
        EsdcLink = ReadIniValue(Section, "EsdcLink", "http://127.0.0.1:7070/")
        VsdcData = ReadIniValue(Section, "VsdcData", "")
        ' Text that CheckIfStringValueIsTrue does not recognise, such as "maybe", gives False, the
        ' same as a missing key.
        IsVirtual = Main.CheckIfStringValueIsTrue(ReadIniValue(Section, "IsVirtual", "False"), False)
        PrinterName = ReadIniValue(Section, "PrinterName", "Receipt")
        ' CInt throws on text it cannot convert, such as "wide". Main uses this value as the paper
        ' width in hundredths of an inch.
        PaperWidth = CInt(ReadIniValue(Section, "PaperWidth", "280"))
        Language = ReadIniValue(Section, "Language", "sr")
        CashierName = ReadIniValue(Section, "CashierName", "")
        ' This value is kept as text. Main parses it with a default of True.
        StoreCashierName = ReadIniValue(Section, "StoreCashierName", "True")
        IssueInvoiceStartFocus = ReadIniValue(Section, "IssueInvoiceStartFocus", "0")
        MaximizedWindows = Main.CheckIfStringValueIsTrue(ReadIniValue(Section, "MaximizedWindows", "False"), False)
        ' FromHtml accepts both "#RRGGBB" values and known colour names such as "Black", which the
        ' defaults use.
        MainBackgrColor = ColorTranslator.FromHtml(ReadIniValue(Section, "MainBackgrColor", "Black"))
        MainForeColor = ColorTranslator.FromHtml(ReadIniValue(Section, "MainForeColor", "White"))
        WorkPanelColor = ColorTranslator.FromHtml(ReadIniValue(Section, "WorkPanelColor", "WhiteSmoke"))
        ButtonBackColor = ColorTranslator.FromHtml(ReadIniValue(Section, "ButtonBackColor", "Black"))
        ButtonMouseOverBackColor = ColorTranslator.FromHtml(ReadIniValue(Section, "ButtonMouseOverBackColor", "DimGray"))
    End Sub

    Public Sub SetStringAppSetting(key As String, value As String)
        ' Only the file changes here. The matching field keeps its old value until LoadSettings
        ' runs again.
        WriteIniValue(Section, key, value)
    End Sub

End Module

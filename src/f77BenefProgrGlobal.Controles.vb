' Declares the controls of the f77BenefProgrGlobal form as public WithEvents fields, so that any
' handler in the class can attach to their events with a Handles clause. Only the declarations
' appear here; the controls are created, placed and sized elsewhere. Most fields are VBLibrary VB6
' control types, which fits the form inheriting VB6Form. The exceptions are the tab pages, which
' are standard TabPage objects.
Partial Class f77BenefProgrGlobal
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	''' <summary>
	''' SSTab1 has two page fields, SSTab1_TabPage0 and SSTab1_TabPage1. Because these are plain
	''' System.Windows.Forms.TabPage objects, their page-level events come from WinForms, not
	''' VBLibrary.
	''' </summary>
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cbTpBeneficiario As VBLibrary.VB6ComboBox
    Public WithEvents frBnfProp As VBLibrary.VB6Frame
	Public WithEvents chkEnquadramento As VBLibrary.VB6CheckBox
	Public WithEvents txCodBenef As VBLibrary.VB6TextBox
    Public WithEvents txCodPlano As VBLibrary.VB6TextBox
    Public WithEvents cbFaixa As VBLibrary.VB6ComboBox
    Public WithEvents lblPlano As VBLibrary.VB6Label
	Public WithEvents lblBenef As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents Label14 As VBLibrary.VB6Label
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents Frame4 As VBLibrary.VB6Frame
	Public WithEvents txPtsUsados As VBLibrary.VB6TextBox
	''' <summary>
	''' Both masked date fields, this one and txeDataAdmissao, are VB6MaskEdBox controls. Their text
	''' follows the mask, so any code that reads them gets the masked form of the value.
	''' </summary>
	Public WithEvents txeDtIniVigencia As VBLibrary.VB6MaskEdBox
	Public WithEvents Label16 As VBLibrary.VB6Label
	Public WithEvents Label15 As VBLibrary.VB6Label
	Public WithEvents lblTitNroPontos As VBLibrary.VB6Label
	Public WithEvents Frame2 As VBLibrary.VB6Frame
    ''' <summary>
    ''' SSTab2 has four page fields, numbered TabPage0 through TabPage3. Page 0 holds Frame5 and its
    ''' inputs, and each of the other three holds one checked list box.
    ''' </summary>
    Public WithEvents SSTab2 As VBLibrary.VB6SSTab
    Public WithEvents SSTab2_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents cbTpPes As VBLibrary.VB6ComboBox
    Public WithEvents chkTpPessoa As VBLibrary.VB6CheckBox
    Public WithEvents txCodGPS As VBLibrary.VB6TextBox
    Public WithEvents cbCond As VBLibrary.VB6ComboBox
    Public WithEvents txTpContr As VBLibrary.VB6TextBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents txeDataAdmissao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblGPS As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents SSTab2_TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each VB6CheckedListBox is declared together with a pair of command buttons whose names start
    ''' with Sel and Desm.
    ''' </summary>
    Public WithEvents lstLotac As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelLotacTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmLotacTodos As VBLibrary.VB6CommandButton
    Public WithEvents SSTab2_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents lstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelCrgTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmCrgTodos As VBLibrary.VB6CommandButton
    Public WithEvents SSTab2_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents lstSind As VBLibrary.VB6CheckedListBox
    ''' <summary>
    ''' The Desm button is declared before the Sel button here, unlike on the other two pages. The
    ''' order of these declarations does not change behaviour.
    ''' </summary>
    Public WithEvents cmdDesmSindTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelSindTodos As VBLibrary.VB6CommandButton
#End Region 
End Class

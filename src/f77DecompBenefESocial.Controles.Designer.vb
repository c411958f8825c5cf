Partial Friend Class f77DecompBenefESocial
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label96 As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Frame2 As VBLibrary.VB6Frame
	Public WithEvents cmdGera As VBLibrary.VB6CommandButton
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Frame6 As VBLibrary.VB6Frame
	Public WithEvents frmfiltros As VBLibrary.VB6Frame
	Public WithEvents lstDados_000 As VBLibrary.VB6ListBox
	Public WithEvents cmdTodDes_000 As VBLibrary.VB6CommandButton
	Public WithEvents cmdTodSel_000 As VBLibrary.VB6CommandButton
	Public WithEvents Frame7 As VBLibrary.VB6Frame
	Public WithEvents opSelPeriodo_001 As VBLibrary.VB6OptionButton
	Public WithEvents opSelPeriodo_000 As VBLibrary.VB6OptionButton
	Public WithEvents txeCompet_000 As VBLibrary.VB6MaskEdBox
	Public WithEvents txeCompet_001 As VBLibrary.VB6MaskEdBox
	Public WithEvents txeAnoRef As VBLibrary.VB6MaskEdBox
	Public WithEvents Label17 As VBLibrary.VB6Label
	Public WithEvents Label18 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Frame5 As VBLibrary.VB6Frame
	Public WithEvents optFolhaTodos As VBLibrary.VB6OptionButton
	Public WithEvents optFolhaCorrente As VBLibrary.VB6OptionButton
	Public WithEvents chkRemoveDecompCalcFolha As VBLibrary.VB6CheckBox
	Public WithEvents lblBenef1_001 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Frame4 As VBLibrary.VB6Frame
	Public WithEvents chkExistBenef As VBLibrary.VB6CheckBox
	Public WithEvents opFormaDecomposicao_002 As VBLibrary.VB6OptionButton
	Public WithEvents opFormaDecomposicao_001 As VBLibrary.VB6OptionButton
	Public WithEvents opFormaDecomposicao_000 As VBLibrary.VB6OptionButton
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents optProcTodos As VBLibrary.VB6OptionButton
	Public WithEvents optProcCorrente As VBLibrary.VB6OptionButton
	Public WithEvents chkRemoveDecomposicao As VBLibrary.VB6CheckBox
	Public WithEvents lblBenef1_000 As VBLibrary.VB6Label
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents opAssIndBenef_002 As VBLibrary.VB6OptionButton
	Public WithEvents opAssIndBenef_001 As VBLibrary.VB6OptionButton
	Public WithEvents opAssIndBenef_000 As VBLibrary.VB6OptionButton
	Public WithEvents lblHistDesc As VBLibrary.VB6Label
#End Region
End Class
